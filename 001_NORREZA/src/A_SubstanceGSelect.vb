Imports Common

''' <summary>
''' 物質選択画面。
''' 物質マスタ(M_SUBSTANCE)を一覧表示し、CAS番号・物質名で絞り込んで選ばれた物質を
''' 成分情報画面(Owner)の指定行に設定する。
''' </summary>
Public Class A_SubstanceGSelect

#Region "定数"
    'CAS番号列
    Private Const C_COL_CAS_NO As String = "CAS番号"
#End Region

#Region "メンバー変数"
    ''' <summary>
    ''' Created anew each time subSetLanguage runs and used only inside it, first to translate the
    ''' form's control texts and then to look up its title.
    ''' </summary>
    Private comLanguage As CommonLanguageManager

    '選択行のCAS番号
    Private strCasNo As String
    '設定先の行位置
    Private intRow As Integer

    '物質マスタ
    Private dtbSubstance As CommonDataSet.MaterialDataTableDataTable
    '一覧表示用ビュー
    Private dvSubstance As DataView
#End Region

#Region " New(Constructor)"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="pstrVer">ファイルバージョン</param>
    ''' <param name="pstrCasNo">選択行のCAS番号</param>
    ''' <param name="pintRow">設定先の行位置</param>
    ''' <param name="pstrELVInapplicability">ELV適用除外</param>
    ''' <param name="pstrRoHSInapplicability">RoHS適用除外</param>
    ''' <param name="pstrLR05Inapplicability">LR05適用除外</param>
    ''' <param name="pstrLR07Inapplicability">LR07適用除外</param>
    ''' <param name="pstrELVTerm">ELV適用除外期間</param>
    ''' <param name="pstrRoHSTerm">RoHS適用除外期間</param>
    ''' <param name="pstrRoHSAllCategory">RoHS全カテゴリー</param>
    ''' <param name="pstrELVSelectKbn">ELV選択条件区分</param>
    ''' <param name="pstrRoHSSelectKbn">RoHS選択条件区分</param>
    Public Sub New(ByVal pstrVer As String, ByVal pstrCasNo As String, ByVal pintRow As Integer,
                   ByVal pstrELVInapplicability As String, ByVal pstrRoHSInapplicability As String,
                   ByVal pstrLR05Inapplicability As String, ByVal pstrLR07Inapplicability As String,
                   ByVal pstrELVTerm As String, ByVal pstrRoHSTerm As String, ByVal pstrRoHSAllCategory As String,
                   ByVal pstrELVSelectKbn As String, ByVal pstrRoHSSelectKbn As String)

        ' The Finally block writes the end entry even when InitializeComponent throws, so each
        ' start line in the log gets a matching end line.
        CommonLog.Loggers.Out().Info("New(String,String,Integer,...) start")

        Try
            ' この呼び出しは、Windows フォーム デザイナで必要です。
            InitializeComponent()

            ' Only these two arguments are stored. strCasNo later decides which grid row
            ' subSelectCasNo makes current on Load. intRow is handed back unchanged to the owner
            ' form when a substance is chosen, so the owner knows which of its rows to fill.
            strCasNo = pstrCasNo
            intRow = pintRow

        Catch ex As Exception
            ' The exception goes back to the code creating the dialog, so a failed designer setup
            ' yields no form object to show.
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("New(String,String,Integer,...) end")
        End Try
    End Sub
#End Region

#Region "イベント"
    ''' <summary>
    ''' 画面ロード: 物質マスタを読み込み一覧に表示する
    ''' </summary>
    Private Sub subLoad(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        CommonLog.Loggers.Out().Info("subLoad(Object,EventArgs) start")

        ' subSetLanguage runs first because it chooses the DataPropertyName of the name and group
        ' columns. The grid therefore reads the display-language fields from the moment DataSource
        ' is set. subSelectCasNo runs only after binding, because it walks the bound grid rows.
        Try
            '言語設定
            subSetLanguage()

            '物質マスタ取得
            dtbSubstance = funcDtbGetSubstance()
            ' The grid binds to a DataView rather than to the table. Search can then change
            ' RowFilter, and Sort stays in effect, without altering or reloading the rows held in
            ' dtbSubstance.
            dvSubstance = New DataView(dtbSubstance)
            ' CAS番号 is a String column, so the order is text order: a number beginning "10" sorts
            ' before one beginning "7". The sort stays active while filters are applied.
            dvSubstance.Sort = C_COL_CAS_NO

            '一覧表示
            Me.dgv_Substance.AutoGenerateColumns = False
            ' AutoGenerateColumns is already False at this point, so the grid keeps only its
            ' designer columns. Each shows the field named by its DataPropertyName, instead of one
            ' column per field of the substance table.
            Me.dgv_Substance.DataSource = dvSubstance

            '選択行の物質を選択状態にする
            subSelectCasNo(strCasNo)

            ' Focus goes to the search box so the user can type a key straight away. The grid's
            ' current row, already moved by subSelectCasNo, stays where it is.
            Me.ActiveControl = Me.txt_SearchKey

        Catch ex As Exception
            ' Nothing is rethrown from Load. The error is logged, kept in CommonUtils.errorContent
            ' and shown as AE00198, and the form still opens with whatever had been bound before
            ' the failure.
            CommonLog.Loggers.Out().Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out().Info("subLoad(Object,EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' 検索ボタン: CAS番号・物質名に検索キーを含む物質に絞り込む
    ''' </summary>
    Private Sub subBtnSearchClick(sender As Object, e As EventArgs) Handles btn_Search.Click
        ' Searching only changes dvSubstance.RowFilter. The rows loaded at Load are never reread,
        ' so a search cannot pick up database changes made while the dialog is open.
        CommonLog.Loggers.Out().Info("subBtnSearchClick(Object,EventArgs) start")

        Try
            ' dvSubstance is still Nothing when Load failed before creating the view. The search
            ' then does nothing instead of raising a second error.
            If dvSubstance Is Nothing Then
                Exit Sub
            End If

            ' The key is trimmed, so a key made only of spaces counts as empty and clears the
            ' filter.
            Dim strKey As String = Me.txt_SearchKey.Text.Trim
            If String.IsNullOrEmpty(strKey) Then
                ' An empty RowFilter shows every loaded row again, still in CAS number order.
                dvSubstance.RowFilter = String.Empty
            Else
                ' The escaped key is wrapped in % on both sides, so it matches anywhere in the
                ' value. For example, key 50-00 gives LIKE '%50-00%', which matches 150-00-9 as
                ' well as 50-00-0.
                Dim strLike As String = "LIKE '%" & funcStrEscapeLike(strKey) & "%'"
                ' The same pattern is tested against the CAS number and all three language name
                ' columns, whatever the display language, so a Japanese name still matches while
                ' the grid shows English names. For key ab the filter reads CAS番号 LIKE '%ab%' OR
                ' 物質名英 LIKE '%ab%' OR 物質名日 LIKE '%ab%' OR 物質名中 LIKE '%ab%'.
                dvSubstance.RowFilter = C_COL_CAS_NO & " " & strLike _
                                      & " OR 物質名英 " & strLike _
                                      & " OR 物質名日 " & strLike _
                                      & " OR 物質名中 " & strLike
            End If

            ' Count is taken after the filter is applied. When nothing matches, AI00010 is shown
            ' but the filter is kept, so the grid stays empty until another search or an empty
            ' key.
            If dvSubstance.Count = 0 Then
                '該当するデータがありません。
                CommonUtils.P_FuncMsgDisp("AI00010", 0, "")
            End If

        Catch ex As Exception
            ' Same handling as in Load: the error is logged, stored in CommonUtils.errorContent
            ' and shown as AE00198, and the dialog stays open.
            CommonLog.Loggers.Out().Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out().Info("subBtnSearchClick(Object,EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' 選択ボタン: 選択された物質を成分情報画面に設定して閉じる
    ''' </summary>
    Private Sub subBtnSelectionClick(sender As Object, e As EventArgs) Handles btn_Selection.Click
        CommonLog.Loggers.Out().Info("subBtnSelectionClick(Object,EventArgs) start")

        Try
            ' Any exception from subSetSelectedSubstance ends up in this handler's message,
            ' including one raised by the owner form while it takes the row.
            subSetSelectedSubstance()

        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out().Info("subBtnSelectionClick(Object,EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' 一覧ダブルクリック: 選択ボタンと同じ
    ''' </summary>
    Private Sub subDgvSubstanceCellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_Substance.CellDoubleClick
        CommonLog.Loggers.Out().Info("subDgvSubstanceCellDoubleClick(Object,DataGridViewCellEventArgs) start")

        Try
            'ヘッダーは対象外
            If e.RowIndex < 0 Then
                ' RowIndex is -1 for a header cell, so a double-click on the column header neither
                ' sets a substance nor closes the dialog.
                Exit Sub
            End If

            ' subSetSelectedSubstance reads the grid's CurrentRow rather than e.RowIndex. The
            ' substance taken is whichever row is current when the double-click arrives.
            subSetSelectedSubstance()

        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out().Info("subDgvSubstanceCellDoubleClick(Object,DataGridViewCellEventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' キャンセルボタン: 何もせずに閉じる
    ''' </summary>
    Private Sub subBtnCancelClick(sender As Object, e As EventArgs) Handles btn_Cancel.Click
        CommonLog.Loggers.Out().Info("subBtnCancelClick(Object,EventArgs) start")

        Try
            ' Closing here never calls the owner, so the target row on the ingredient form keeps
            ' whatever substance it already had.
            Me.Close()

        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out().Info("subBtnCancelClick(Object,EventArgs) end")
        End Try
    End Sub
#End Region

#Region "処理"
    ''' <summary>
    ''' 選択行の物質を成分情報画面に設定して閉じる
    ''' </summary>
    Private Sub subSetSelectedSubstance()
        CommonLog.Loggers.Out().Info("subSetSelectedSubstance() start")

        Try
            ' CurrentRow is Nothing when the grid has no rows, for example after a search that
            ' matched nothing. AE00061 is then shown and the dialog stays open.
            If Me.dgv_Substance.CurrentRow Is Nothing Then
                '選択が無い
                CommonUtils.P_FuncMsgDisp("AE00061", 0, "")
                Exit Sub
            End If

            ' DataBoundItem is a DataRowView because the grid is bound to dvSubstance. Its Row is
            ' a MaterialDataTableRow because MaterialDataTableDataTable builds its rows with that
            ' class.
            Dim drv As DataRowView = CType(Me.dgv_Substance.CurrentRow.DataBoundItem, DataRowView)
            ' Owner must be an A_IngredientInfo. If the dialog was shown without an owner or with
            ' another form as owner, the owner call throws and the calling handler reports
            ' AE00198. The owner receives a reference to this row together with intRow.
            Dim drSubstance As CommonDataSet.MaterialDataTableRow = CType(drv.Row, CommonDataSet.MaterialDataTableRow)

            '親へデータ設定
            CType(Me.Owner, A_IngredientInfo).subSetSubstanceFromIMG(intRow, drSubstance)

            ' Close comes only after the owner call returns. If the owner throws while taking the
            ' substance, the dialog stays open for another try.
            Me.Close()

        Catch ex As Exception
            ' Passed up to the button or double-click handler, which logs it and shows AE00198.
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("subSetSelectedSubstance() end")
        End Try
    End Sub

    ''' <summary>
    ''' 指定のCAS番号の行を選択状態にする
    ''' </summary>
    ''' <param name="pstrCasNo">CAS番号</param>
    Private Sub subSelectCasNo(ByVal pstrCasNo As String)
        ' Null or empty means no substance is preselected, and the grid keeps the current row it
        ' got from binding.
        If String.IsNullOrEmpty(pstrCasNo) Then
            Exit Sub
        End If

        ' Walks the bound grid rows in their sorted order and stops at the first match. If the
        ' loaded data holds the same CAS number twice, the first one in CAS order wins.
        For Each dgvRow As DataGridViewRow In Me.dgv_Substance.Rows
            Dim drv As DataRowView = CType(dgvRow.DataBoundItem, DataRowView)
            ' String.Equals is an exact, case-sensitive comparison, so "50-00-0 " with a trailing
            ' space does not match "50-00-0".
            If pstrCasNo.Equals(drv(C_COL_CAS_NO).ToString) Then
                ' Setting CurrentCell to the row's first cell makes that row current, which also
                ' scrolls it into view. That current row is what subSetSelectedSubstance reads if
                ' the user selects straight away.
                Me.dgv_Substance.CurrentCell = dgvRow.Cells(0)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' 物質マスタ取得
    ''' </summary>
    ''' <returns>物質マスタ</returns>
    Private Function funcDtbGetSubstance() As CommonDataSet.MaterialDataTableDataTable
        CommonLog.Loggers.Out().Info("funcDtbGetSubstance() start")

        ' The typed table gives the grid and the owner form typed rows. Its string columns default
        ' to empty text.
        Dim dtSubstance As New CommonDataSet.MaterialDataTableDataTable
        ' An untyped table receives the raw query result, with column names taken from the query's
        ' column names or aliases.
        Dim dtSubstanceKey As New DataTable
        Dim db As SQLiteDBHelper

        Try
            ' Data path and database name are joined by plain concatenation, so P_strDataPath must
            ' already end with a path separator for the file path to be right.
            db = New SQLiteDBHelper(CommonUtils.P_strDataPath & CommonUtils.P_strDbName)

            'DBオープン
            db.subOpenDB()

            ' The query text is the constant A_IngredientInfo.C_SUBSTANCE_SQL, so this dialog
            ' reads the same column set as the ingredient form. It runs without parameters.
            Call db.subExecuteDataTable(A_IngredientInfo.C_SUBSTANCE_SQL, Nothing, dtSubstanceKey)

            'DBクローズ
            db.subCloseDB()

            ' 別名が一致する列だけ型付きテーブルに取り込む
            dtSubstance.Merge(dtSubstanceKey, True, System.Data.MissingSchemaAction.Ignore)

            ' MaterialDataTableDataTable has no primary key, so Merge appends every result row
            ' instead of matching rows by CAS number. Duplicate rows in the result stay as
            ' separate grid rows.
            Return dtSubstance

        Catch ex As Exception
            ' Reaches subLoad, whose handler logs it and shows AE00198.
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("funcDtbGetSubstance() end")
        End Try
    End Function

    ''' <summary>
    ''' RowFilter の LIKE 用に特殊文字をエスケープする
    ''' </summary>
    ''' <param name="pstrValue">検索キー</param>
    ''' <returns>エスケープ後の文字列</returns>
    Private Function funcStrEscapeLike(ByVal pstrValue As String) As String
        ' RowFilter LIKE treats * and % as wildcards and uses brackets to quote a single
        ' character, and the pattern sits inside single quotes. Each special character is
        ' therefore rewritten before it reaches the filter. Example: a%b'c becomes a[%]b''c,
        ' giving LIKE '%a[%]b''c%'.
        Dim sb As New System.Text.StringBuilder
        For Each c As Char In pstrValue
            Select Case c
                ' Each of these is wrapped in brackets to make it literal: [ becomes [[], ]
                ' becomes []] and * becomes [*].
                Case "["c, "]"c, "*"c, "%"c
                    sb.Append("[").Append(c).Append("]")
                Case "'"c
                    ' A single quote is doubled because the value sits inside a quoted literal.
                    ' Left single, it would end the literal early and break the filter expression.
                    sb.Append("''")
                Case Else
                    sb.Append(c)
            End Select
        Next
        ' Empty input gives an empty result, but the search handler only calls this with a
        ' non-empty key.
        Return sb.ToString
    End Function
#End Region

#Region "言語設定"
    ''' <summary>
    ''' 言語設定
    ''' </summary>
    Public Sub subSetLanguage()
        CommonLog.Loggers.Out().Info("subSetLanguage() start")

        Try
            ' A new manager is built on each call. subTranslateForm applies translated texts to
            ' the form's controls. The title is then looked up separately under the key
            ' lbl_Title1, with the current title passed as the third argument.
            comLanguage = New CommonLanguageManager
            comLanguage.subTranslateForm(Me)

            'タイトル
            Me.Text = comLanguage.funcstrTranslatestr(Me.Name, "lbl_Title1", Me.Text)

            '物質名・物質群名は表示言語の列を表示する
            If CommonUtils.P_strLanName.Equals("Japanese") Then
                ' Reached only when P_strLanName is exactly Japanese. Equals is case-sensitive, so
                ' japanese in lower case falls through to the English columns.
                Me.col_SubstanceName.DataPropertyName = "物質名日"
                Me.col_SubstanceGroup.DataPropertyName = "参考物質群名日"
            ElseIf CommonUtils.P_strLanName.Equals("Chinese") Then
                ' Chinese picks the 中 columns for both the substance name and the reference group
                ' name.
                Me.col_SubstanceName.DataPropertyName = "物質名中"
                Me.col_SubstanceGroup.DataPropertyName = "参考物質群名中"
            Else
                ' Every other language name, including one not named above, shows the 英 columns.
                Me.col_SubstanceName.DataPropertyName = "物質名英"
                Me.col_SubstanceGroup.DataPropertyName = "参考物質群名英"
            End If

            ' Fonts are applied as the last step, after the texts and column bindings are set.
            CommonUtils.P_SubSetControlFont(Me)
        Catch ex As Exception
            ' Passed to subLoad, which reports it as AE00198.
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("subSetLanguage() end")
        End Try
    End Sub
#End Region

End Class
