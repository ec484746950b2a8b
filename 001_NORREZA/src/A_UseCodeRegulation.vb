' Shows a dialog that lists regulation use codes for the given area IDs and report ID, read from
' SQLite, and hands the chosen rows back to the owning A_Regulation form. The constructor stores
' the caller's parameters, and Load translates the form and checks one of the two term radio
' buttons, whose CheckedChanged handler calls sublistDataShow. On its first run sublistDataShow
' reads the database once through funcSetUseCodeRegulation and splits the rows into an in-term
' cache and an out-of-term cache. Every later switch rebuilds the grid from one of these caches
' and reselects the rows named by the caller. The Select and Clear buttons both report to the
' owner through subSetUseCode, so Owner must be an A_Regulation.
Imports Common
Imports System.Data.SQLite

Public Class A_UseCodeRegulation

    Private comLanguage As CommonLanguageManager
    Private sqlite As SQLiteDBHelper
    ''' <summary>
    ''' Holds the query up to an open IN list. funcSetUseCodeRegulation appends the area
    ''' placeholders, the closing parenthesis, the report filter and the ORDER BY. The column
    ''' aliases must match the typed table's column names, because Merge with
    ''' MissingSchemaAction.Ignore drops any column that has no matching name.
    ''' </summary>
    Private Const C_REGULATION_SQL As String = "SELECT " _
        & "    MRL.REGULATION_ABB 法規制 " _
        & "   ,MUL.DISPLAY_STRING 表示記号 " _
        & "   ,MUL.USE_NAME_E 用途名英 " _
        & "   ,MUL.USE_NAME_J 用途名日 " _
        & "   ,MUL.USE_NAME_C 用途名中 " _
        & "   ,MUL.EFFECTIVE_DATE 発効日 " _
        & "   ,MUL.TERM_DATE 期限 " _
        & "   ,MUL.REGULATION_ID 規制種別ID " _
        & "   ,MUL.USE_ID 用途コード " _
        & "FROM M_REGULATION MRL " _
        & "INNER JOIN M_ARIA_REGURATION MAR ON " _
        & " MAR.REGULATION_ID = MRL.REGULATION_ID " _
        & "INNER JOIN M_USE_LIST MUL ON " _
        & " MUL.REGULATION_ID = MRL.REGULATION_ID " _
        & "WHERE  " _
        & "  MAR.USE_ID = MUL.USE_ID " _
        & "  AND MAR.AREA_ID IN ("

    ''' <summary>
    ''' Names the display-name column. funcSetUseCodeRegulation fills it on each row from one of the
    ''' three language name columns.
    ''' </summary>
    Private Const C_SETUMEI As String = "説明"

    Private Const C_USE_NAME_J As String = "用途名日"
    Private Const C_USE_NAME_E As String = "用途名英"
    Private Const C_USE_NAME_C As String = "用途名中"

    ''' <summary>
    ''' Holds a comma list of regulation IDs from the caller. It is paired by position with
    ''' mstrUseId to find the rows to preselect.
    ''' </summary>
    Private mstrFaRegulationId As String = String.Empty
    Private mstrUseId As String = String.Empty
    ''' <summary>
    ''' Holds a comma list of area IDs, each bound as its own SQL parameter.
    ''' </summary>
    Private mstrAreaId As String = String.Empty
    ''' <summary>
    ''' Matched against MAR.NS_REPORT_ID; rows stored as 'ALL' match any value.
    ''' </summary>
    Private mstrReportId As String = String.Empty
    ''' <summary>
    ''' When True, subLoad disables the selection, clear and multi-select controls and the term
    ''' group.
    ''' </summary>
    Private blnEnable As Boolean = False

    ''' <summary>
    ''' Caches the database result. Nothing means it has not been read yet, so sublistDataShow
    ''' queries only on its first call.
    ''' </summary>
    Private dtbRegulation As CommonDataSet.UseCodeRegulationDataTableDataTable

    ''' <summary>
    ''' Picks the radio button checked at load: True checks rad_Term2 (the out-of-term list), False
    ''' checks rad_Term1.
    ''' </summary>
    Private blnIsInValidTerm As Boolean = False

    ''' <summary>
    ''' Rebuilt on every call of sublistDataShow and bound to the grid.
    ''' </summary>
    Private dtbDispRegulation As CommonDataSet.UseCodeRegulationDataTableDataTable

    'Add UseCodeRegulationClass
    Private dtbParaIn As CommonDataSet.UseCodeRegulationDataTableDataTable
    ''' <summary>
    ''' Together with dtbParaIn, holds the split of dtbRegulation by today's date. Both are filled
    ''' once and reused on every radio switch.
    ''' </summary>
    Private dtbParaOut As CommonDataSet.UseCodeRegulationDataTableDataTable
    Private intDateTerm As Int32 = 0
    'Add UseCodeRegulationClass

    Private Const C_FORMAT As String = "yyyy'-'MM'-'dd"

    Private Const C_TERM_DATE As String = "期限"
    Private Const C_EFFECTIVE_DATE As String = "発効日"
    Private Const C_REGURATION_ID As String = "規制種別ID"
    Private Const C_USE_ID As String = "用途コード"

    ''' <summary>
    ''' Gives grid column indexes used to read cells by position in sublistDataShow (CHECKBOX = 0
    ''' through CUSEID = 5). They depend on the grid's column order, so changing the query or the
    ''' typed table's columns shifts them.
    ''' </summary>
    Private Enum enmselt

        CHECKBOX
        ABB
        USEID
        USENAME
        CREGURATIONID
        CUSEID

    End Enum

    ''' <summary>
    ''' Form_Load処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subLoad() Handles Me.Load
        CommonLog.Loggers.Out.Info("subLoad() start")
        Try
            '2012/07/26 ADD START
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
            ' Starts in single-select mode; btn_usecheck switches to multi-select.
            dataGridView.MultiSelect = False
            ' Inverts whatever value the designer set for the maximize button.
            MaximizeBox = Not MaximizeBox
            '2012/07/26 ADD END
            '言語設定
            subSetLanguage()

            ' A radio button whose Checked value changes raises its CheckedChanged handler, so
            ' this step loads the grid.
            If blnIsInValidTerm Then
                rad_Term2.Checked = True
            Else
                rad_Term1.Checked = True
            End If

            If blnEnable Then
                btn_Selection.Enabled = False
                btn_Clear.Enabled = False
                btn_usecheck.Enabled = False
                btn_usecheck_info_1.Enabled = False
                btn_usecheck_info_2.Enabled = False
                grp_SelectTerm.Enabled = False
            End If

            ' Applies the common font after translation, so translated text also gets the shared
            ' font.
            Common.CommonUtils.P_SubSetControlFont(Me)
        Catch ex As Exception
            ' Every event handler here logs the error, stores it in CommonUtils.errorContent and
            ' shows message AE00198, so no exception leaves a handler.
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subLoad() end")
        End Try

    End Sub

    ''' <summary>
    ''' 選択ボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subSelectionClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Selection.Click
        CommonLog.Loggers.Out.Info("subSelectionClick() start")
        Try
            ' Selecting with no row marked shows AE00061 and keeps the dialog open.
            If dataGridView.SelectedRows.Count > 0 Then
                Dim strIDList As String
                Dim strCode As String
                Dim strUseSetumei As String
                strIDList = ""
                strCode = ""
                strUseSetumei = ""
                ' Builds three comma lists in step, one entry per selected row. For example, two
                ' rows with regulation A, mark 1, IDs R1/U1 and regulation B, mark 2, IDs R2/U2
                ' give "A-1,B-2", "R1,R2" and "U1,U2".
                For Each row As DataGridViewRow In dataGridView.SelectedRows
                    ' The data row is taken from the grid row's bound item, so sorting does not matter.
                    Dim drvRow As CommonDataSet.UseCodeRegulationDataTableRow = CType(CType(row.DataBoundItem, DataRowView).Row, CommonDataSet.UseCodeRegulationDataTableRow)
                    Dim strRegurationId As String = drvRow.規制種別ID
                    Dim strUseId_Before As String = drvRow.用途コード
                    Dim strRegulation As String = drvRow.法規制
                    Dim strDisplayString As String = drvRow.表示記号
                    strUseSetumei = (strUseSetumei & ("," & strRegulation & "-" & strDisplayString))
                    strIDList = (strIDList & ("," & strRegurationId))
                    strCode = (strCode & ("," & strUseId_Before))
                Next
                ' Drops the leading comma. This cannot fail, because at least one row was
                ' selected.
                strUseSetumei = strUseSetumei.Remove(0, 1)
                strIDList = strIDList.Remove(0, 1)
                strCode = strCode.Remove(0, 1)
                ' An owner that is not an A_Regulation makes CType throw, and the handler catches
                ' it.
                CType(Me.Owner, A_Regulation).subSetUseCode(strUseSetumei, strIDList, strCode)
                Close()
            Else
                'データが範囲指定されていません。
                CommonUtils.P_FuncMsgDisp("AE00061", 0, "")
            End If
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subSelectionClick() end")
        End Try
    End Sub

    ''' <summary>
    ''' クリアボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subClearClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Clear.Click
        CommonLog.Loggers.Out.Info("subClearClick(Object,EventArgs) start")
        Try
            ' The owner receives the same three-argument call as a selection, with every value
            ' empty.
            Close()
            CType(Me.Owner, A_Regulation).subSetUseCode(String.Empty, String.Empty, String.Empty)
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subClearClick(Object,EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' 期間内CheckChange
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subRadTerm1Change(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rad_Term1.CheckedChanged
        CommonLog.Loggers.Out.Info("subRadTerm1Change(Object,EventArgs) start")
        Try
            ' Switching radios raises CheckedChanged on both buttons. This guard makes only the
            ' newly checked one reload the grid.
            If rad_Term1.Checked Then
                sublistDataShow()
            End If
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subRadTerm1Change(Object,EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' 期間外 CheckChange
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subRadTerm2Change(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rad_Term2.CheckedChanged
        CommonLog.Loggers.Out.Info("subRadTerm2Change(Object,EventArgs) start")
        Try
            If rad_Term2.Checked Then
                sublistDataShow()
            End If
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subRadTerm2Change(Object,EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' 複数の用途コード選択 CheckChange
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnUsecheckChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_usecheck.CheckedChanged
        CommonLog.Loggers.Out.Info("btnUsecheckChange(Object,EventArgs) start")
        Try
            ' Records the selected row indexes before MultiSelect changes, so the same rows can be
            ' selected again afterwards.
            Dim lastRows As New List(Of Integer)
            If dataGridView.SelectedRows.Count > 0 Then
                For Each row As DataGridViewRow In dataGridView.SelectedRows
                    lastRows.Add(row.Index)
                Next
            End If

            If btn_usecheck.Checked = True Then
                dataGridView.MultiSelect = True
                For Each rowIndex As Integer In lastRows
                    dataGridView.Rows(rowIndex).Selected = True
                Next
            Else
                ' Turning multi-select off while several rows are selected asks for confirmation
                ' with AW00027. A reply of 1 clears the selection.
                If dataGridView.SelectedRows.Count > 1 Then
                    If CommonUtils.P_FuncMsgDisp("AW00027", 1, "") = 1 Then
                        Me.dataGridView.ClearSelection()
                        Me.dataGridView.CurrentCell = Nothing
                        dataGridView.MultiSelect = False
                    Else
                        ' Checking the box again re-enters this handler with Checked True, which
                        ' restores multi-select and the recorded rows.
                        btn_usecheck.Checked = True
                    End If
                Else
                    ' With zero or one row selected, the recorded selection stays valid in
                    ' single-select mode and is restored.
                    dataGridView.MultiSelect = False
                    For Each rowIndex As Integer In lastRows
                        dataGridView.Rows(rowIndex).Selected = True
                    Next
                End If
            End If
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("btnUsecheckChange(Object,EventArgs) end")
        End Try
    End Sub


    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="strParamFaRegulationId"></param>
    ''' <param name="strParamAreaId"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal strParamFaRegulationId As String,
                    ByVal strParamAreaId As String,
                    ByVal strParamReportId As String,
                    ByVal pblnIsInValidTerm As Boolean,
                    ByVal pBlnEnable As Boolean,
                    ByVal strUseID As String)
        CommonLog.Loggers.Out.Info("New(String,String,String,Boolean) start")
        Try
            ' この呼び出しは、Windows フォーム デザイナで必要です。
            InitializeComponent()

            ' InitializeComponent() 呼び出しの後で初期化を追加します。
            Me.mstrFaRegulationId = strParamFaRegulationId
            ' Field values set here are read during Load, which runs after construction, so they
            ' are ready when the grid first loads.
            Me.mstrUseId = strUseID
            Me.mstrAreaId = strParamAreaId
            Me.mstrReportId = strParamReportId
            Me.blnEnable = pBlnEnable
            Me.blnIsInValidTerm = pblnIsInValidTerm
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("New(String,String,String,Boolean) end")
        End Try
    End Sub

    ''' <summary>
    ''' 多言語処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub subSetLanguage()
        CommonLog.Loggers.Out.Info("subSetLanguage() start")
        Try
            '2012/07/09 ADD START
            comLanguage = New CommonLanguageManager()
            comLanguage.subTranslateForm(Me)
            subSetOthersLan()
            '2012/07/09 ADD END
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subSetLanguage() end")
        End Try
    End Sub

    ''' <summary>
    ''' 多言語処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subSetOthersLan()
        CommonLog.Loggers.Out.Info("subSetOthersLan() start")
        Try
            '2012/07/09 ADD START
            Dim _text As String
            ' Reads the title under the key lbl_Title1 for this form's Name.
            _text = comLanguage.funcstrTranslatestr(Me.Name, "lbl_Title1", "")
            Me.Text = _text
            '2012/07/09 ADD END
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subSetOthersLan() end")
        End Try
    End Sub

    ''' <summary>
    ''' データ表示
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub sublistDataShow()
        CommonLog.Loggers.Out.Info("sublistDataShow() start")
        Try
            'Init DateSet
            dtbDispRegulation = Nothing
            dtbDispRegulation = New CommonDataSet.UseCodeRegulationDataTableDataTable
            'Get用途コード規制 
            If IsNothing(dtbRegulation) Then
                dtbRegulation = New CommonDataSet.UseCodeRegulationDataTableDataTable
                dtbParaIn = New CommonDataSet.UseCodeRegulationDataTableDataTable
                dtbParaOut = New CommonDataSet.UseCodeRegulationDataTableDataTable
                dtbRegulation = Me.funcSetUseCodeRegulation(mstrAreaId)

                ' Formats today as yyyy-MM-dd, so comparing strings orders dates the same way as
                ' comparing dates.
                Dim dtSystem As Date = Now
                Dim str_DATE As String = dtSystem.ToString(C_FORMAT)
                For Each rowRegulation As CommonDataSet.UseCodeRegulationDataTableRow In dtbRegulation

                    ' Both comparisons are strict, so a row whose effective or term date equals
                    ' today goes to the out-of-term set.
                    If CType(rowRegulation(C_EFFECTIVE_DATE), String) < str_DATE And CType(rowRegulation(C_TERM_DATE), String) > str_DATE Then
                        ' ItemArray copies the values into a new row of the target table, which
                        ' has the same schema.
                        dtbParaIn.Rows.Add(rowRegulation.ItemArray)
                    Else

                        dtbParaOut.Rows.Add(rowRegulation.ItemArray)
                    End If

                Next
            End If
            ' Only one radio button is checked at a time, so exactly one cached set is merged for
            ' display.
            If rad_Term1.Checked = True Then
                dtbDispRegulation.Merge(dtbParaIn, True, MissingSchemaAction.Ignore)
            End If

            If rad_Term2.Checked = True Then
                dtbDispRegulation.Merge(dtbParaOut, True, MissingSchemaAction.Ignore)
            End If

            ' Removes columns that are not shown. The ID columns stay in the table because
            ' subSelectionClick reads them from the bound row.
            dtbDispRegulation.Columns.Remove(C_USE_NAME_J)
            dtbDispRegulation.Columns.Remove(C_USE_NAME_E)
            dtbDispRegulation.Columns.Remove(C_USE_NAME_C)
            dtbDispRegulation.Columns.Remove(C_EFFECTIVE_DATE)
            dtbDispRegulation.Columns.Remove(C_TERM_DATE)

            dataGridView.SuspendLayout()
            dataGridView.DataSource = dtbDispRegulation
            ' Hides the ID columns instead of removing them, so they are still available for
            ' matching and selection.
            dataGridView.Columns(C_REGURATION_ID).Visible = False
            dataGridView.Columns(C_USE_ID).Visible = False
            dataGridView.ResumeLayout()


            Dim blnDataExist As Boolean = False

            Dim arrID As String() = {""}
            Dim arrSubID As String() = {""}
            ' With no prior regulation IDs, the grid is left with no current cell and nothing is
            ' preselected.
            If Not String.IsNullOrEmpty(mstrFaRegulationId) Then
                arrID = mstrFaRegulationId.Split(","c)
                ' mstrUseId must have at least as many comma entries as mstrFaRegulationId,
                ' because the two lists are indexed together.
                arrSubID = mstrUseId.Split(","c)
                ' More than one prior ID puts the grid in multi-select mode. Checking btn_usecheck
                ' also raises its handler.
                If arrID.Length > 1 Then
                    dataGridView.MultiSelect = True
                    Me.btn_usecheck.Checked = True
                End If
            Else
                dataGridView.CurrentCell = Nothing
                Return
            End If

            '１件づつのデータを取得しSELECT
            For i As Integer = 0 To arrID.Length - 1
                If Not String.IsNullOrEmpty(arrID(i)) Then
                    For j As Integer = 0 To Me.dtbDispRegulation.Rows.Count - 1
                        If arrID(i).Equals(dataGridView.Rows(j).Cells(enmselt.CREGURATIONID).Value) AndAlso arrSubID(i).Equals(dataGridView.Rows(j).Cells(enmselt.CUSEID).Value) Then
                            dataGridView.Rows(j).Selected = True
                            blnDataExist = True
                        End If
                    Next
                End If
            Next
            ' If no prior pair is found in the current list, the first row's ABB cell becomes
            ' current.
            If blnDataExist = False Then
                If Me.dtbDispRegulation.Rows.Count > 0 Then
                    dataGridView.CurrentCell = dataGridView.Rows(0).Cells(enmselt.ABB)
                End If
            End If
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("sublistDataShow() end")
        End Try

    End Sub

    ''' <summary>
    ''' DBから取得
    ''' Create UseCodeRegulationClass
    ''' </summary>
    ''' <param name="strAreaId"></param>
    ''' <remarks></remarks>
    Private Function funcSetUseCodeRegulation(ByVal strAreaId As String) As CommonDataSet.UseCodeRegulationDataTableDataTable
        CommonLog.Loggers.Out.Info("funcSetUseCodeRegulation() start")
        Try
            Dim dtb As DataTable
            Dim dtbUseCodeRegulation As CommonDataSet.UseCodeRegulationDataTableDataTable
            Dim paraArr As SQLiteParameter()
            Dim sqlStr As String
            Dim addSql As String = String.Empty

            ' Opens a new helper on each call, using the data path plus the database file name.
            sqlite = New SQLiteDBHelper(CommonUtils.P_strDataPath & CommonUtils.P_strDbName)
            sqlite.subOpenDB()
            paraArr = New SQLiteParameter() {}
            dtb = New DataTable()
            sqlStr = String.Empty
            ' Each area ID becomes its own parameter. For example, "10,20" yields @AREA_ID0 = "10"
            ' and @AREA_ID1 = "20"; an empty string yields one parameter with an empty value.
            Dim arrAreaId As String() = strAreaId.Split(","c)
            Dim lstPara As New List(Of SQLiteParameter)
            Dim lstParaName As New List(Of String)
            For intArea As Int32 = 0 To arrAreaId.Length - 1
                lstParaName.Add("@AREA_ID" & intArea)
                lstPara.Add(New SQLiteParameter("@AREA_ID" & intArea, arrAreaId(intArea)))
            Next
            ' Reuses strAreaId to hold the placeholder list, such as "@AREA_ID0,@AREA_ID1", which
            ' is placed inside the IN clause.
            strAreaId = String.Join(",", lstParaName)
            addSql = " AND ( MAR.NS_REPORT_ID = @NS_REPORT_ID OR MAR.NS_REPORT_ID = 'ALL') "
            ' A Nothing report ID is bound as an empty string.
            lstPara.Add(New SQLiteParameter("@NS_REPORT_ID", If(mstrReportId, String.Empty)))
            paraArr = lstPara.ToArray()
            ' Orders rows by the area table's rowid, which sets the order they appear in the grid.
            addSql &= " ORDER  BY MAR.ROWID ASC"
            sqlStr = C_REGULATION_SQL & strAreaId & ")" & addSql
            sqlite.subExecuteDataTable(sqlStr, paraArr, dtb)

            dtbUseCodeRegulation = New CommonDataSet.UseCodeRegulationDataTableDataTable
            ' Copies the untyped result into the typed table, matching columns by alias name.
            dtbUseCodeRegulation.Merge(dtb, True, MissingSchemaAction.Ignore)

            If dtbUseCodeRegulation.Rows.Count > 0 Then
                For intIndex As Int32 = 0 To dtbUseCodeRegulation.Rows.Count - 1
                    ' A language name other than these three leaves the display-name column as the
                    ' query returned it.
                    If "Chinese".Equals(CommonUtils.P_strLanName) Then
                        dtbUseCodeRegulation.Rows(intIndex)(C_SETUMEI) = dtbUseCodeRegulation.Rows(intIndex)(C_USE_NAME_C)
                    ElseIf "Japanese".Equals(CommonUtils.P_strLanName) Then
                        dtbUseCodeRegulation.Rows(intIndex)(C_SETUMEI) = dtbUseCodeRegulation.Rows(intIndex)(C_USE_NAME_J)
                    ElseIf "English".Equals(CommonUtils.P_strLanName) Then
                        dtbUseCodeRegulation.Rows(intIndex)(C_SETUMEI) = dtbUseCodeRegulation.Rows(intIndex)(C_USE_NAME_E)
                    End If
                Next
            End If

            Return dtbUseCodeRegulation
        Catch ex As Exception
            Throw ex
        Finally
            ' Closes the database on both success and failure.
            If sqlite IsNot Nothing Then
                sqlite.subCloseDB()
            End If
            CommonLog.Loggers.Out.Info("funcSetUseCodeRegulation() end ")
        End Try
    End Function

End Class
