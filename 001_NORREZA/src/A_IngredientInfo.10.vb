' Helpers for the ingredient detail form: they read regulation and substance master data from a
' SQLite database, fill header captions and substance columns, derive grouping keys and merge
' flags between neighbouring rows, mark blank rows and validate entered values. They all work on
' DetailDataSet.IngredientInfoDataTable and the IngredientSpread_Sheet grid, using the same row
' index for both. subSetMargeKey numbers keys from names using class-level counters, and
' subSetMargeFlg recomputes the flags from those keys. subSetAllNullFlg sets NewFlg, which
' funcblnTempErrorCheck reads to skip rows, and the merge flags decide which columns that check
' covers. Each method catches and rethrows instead of handling errors, and the methods that open
' the database close it on failure.
Option Explicit On

Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

Imports PluginInputMan
Imports Common
Imports Common.CommonUtils
Imports Common.CommonDataSet
Imports System.Data.SQLite

Partial Public Class A_IngredientInfo
    Inherits System.Windows.Forms.Form

    ' マージ可
    ' 空行


    '============================================================================================
    '　処理　　：共通情報の規制数を取得
    '============================================================================================
    Private Function funcintREGULATIONCount(ByVal intRow As Integer) As Integer
        Try
            ' Counts how many of the nine fields LR01 to LR07, IC01 and IC02 hold text in the
            ' given row, so the result is 0 to 9. Blank and whitespace-only values are not
            ' counted. Example: LR01 holds a code, LR03 holds only spaces and IC02 holds a value,
            ' giving 2.
            funcintREGULATIONCount = 0
            Dim drow As IngredientInfoDataTableRow
            ' intRow indexes DetailDataSet's table directly; an index outside the table throws,
            ' and the Catch passes the exception on.
            drow = CType(DetailDataSet.IngredientInfoDataTable.Rows(intRow), Common.CommonDataSet.IngredientInfoDataTableRow)
            '規制種別1.
            If Not IsNothing(drow.LR01) AndAlso Not String.IsNullOrWhiteSpace(drow.LR01) Then
                funcintREGULATIONCount = funcintREGULATIONCount + 1
            End If
            '規制種別2.
            If Not IsNothing(drow.LR02) AndAlso Not String.IsNullOrWhiteSpace(drow.LR02) Then
                funcintREGULATIONCount = funcintREGULATIONCount + 1
            End If
            '規制種別3.
            If Not IsNothing(drow.LR03) AndAlso Not String.IsNullOrWhiteSpace(drow.LR03) Then
                funcintREGULATIONCount = funcintREGULATIONCount + 1
            End If
            '規制種別4.
            If Not IsNothing(drow.LR04) AndAlso Not String.IsNullOrWhiteSpace(drow.LR04) Then
                funcintREGULATIONCount = funcintREGULATIONCount + 1
            End If
            '規制種別5.
            If Not IsNothing(drow.LR05) AndAlso Not String.IsNullOrWhiteSpace(drow.LR05) Then
                funcintREGULATIONCount = funcintREGULATIONCount + 1
            End If
            '規制種別6.
            If Not IsNothing(drow.LR06) AndAlso Not String.IsNullOrWhiteSpace(drow.LR06) Then
                funcintREGULATIONCount = funcintREGULATIONCount + 1
            End If
            '規制種別7.
            If Not IsNothing(drow.LR07) AndAlso Not String.IsNullOrWhiteSpace(drow.LR07) Then
                funcintREGULATIONCount = funcintREGULATIONCount + 1
            End If
            '構成物質
            If Not IsNothing(drow.IC01) AndAlso Not String.IsNullOrWhiteSpace(drow.IC01) Then
                funcintREGULATIONCount = funcintREGULATIONCount + 1
            End If
            If Not IsNothing(drow.IC02) AndAlso Not String.IsNullOrWhiteSpace(drow.IC02) Then
                funcintREGULATIONCount = funcintREGULATIONCount + 1
            End If

        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Function

    ''' <summary>
    ''' 詳細情報ヘッダー設定
    ''' </summary>
    ''' <remarks>
    ''' 詳細情報ヘッダータイトルを設定を行う。
    ''' </remarks>
    Private Sub subSetDetailTitle()

        ' Reads the regulation master through C_REGULATION_SQL and writes the abbreviation for
        ' each configured regulation type into header row 1 of the sheet.
        Common.CommonLog.Loggers.Out.Info("subSetDetailTitle() start")
        ' The helper is created before the Try so the Finally block can close the database even
        ' when the query or a header write fails.
        Dim db As New Common.SQLiteDBHelper(P_strDataPath & P_strDbName)
        Try
            Dim dr() As DataRow
            Dim dtReg As New DataTable
            Dim drReader As SQLiteDataReader
            Dim dt As DataTable


            '==============================
            'DBオープン
            db.subOpenDB()

            drReader = Nothing
            dt = New DataTable

            Call db.subExecuteDataTable(C_REGULATION_SQL, Nothing, dt)

            ' Clone copies only the schema, and Merge then brings in the rows, giving a table that
            ' Select can filter by REGULATION_ID.
            dtReg = dt.Clone
            dtReg.Merge(dt, True, System.Data.MissingSchemaAction.Ignore)

            '規制種別1.
            dr = dtReg.Select("REGULATION_ID = '" & P_strRegulation_Type_01 & "'")
            ' Types 1 to 9 map to header columns 16, 18, and so on up to 32, two columns apart.
            ' Only the first matching row's abbreviation is used, and when an ID has no row in the
            ' master the header keeps its previous text.
            If dr.Count > 0 Then
                Me.IngredientSpread_Sheet.ColumnHeader.Cells(1, 16).Text = Convert.ToString(dr(0).Item(C_REGULATION_ABB))
            End If
            '規制種別2.
            dr = dtReg.Select("REGULATION_ID = '" & P_strRegulation_Type_02 & "'")
            If dr.Count > 0 Then
                Me.IngredientSpread_Sheet.ColumnHeader.Cells(1, 18).Text = Convert.ToString(dr(0).Item(C_REGULATION_ABB))
            End If
            '規制種別3.
            dr = dtReg.Select("REGULATION_ID = '" & P_strRegulation_Type_03 & "'")
            If dr.Count > 0 Then
                Me.IngredientSpread_Sheet.ColumnHeader.Cells(1, 20).Text = Convert.ToString(dr(0).Item(C_REGULATION_ABB))
            End If
            '規制種別4.
            dr = dtReg.Select("REGULATION_ID = '" & P_strRegulation_Type_04 & "'")
            If dr.Count > 0 Then
                Me.IngredientSpread_Sheet.ColumnHeader.Cells(1, 22).Text = Convert.ToString(dr(0).Item(C_REGULATION_ABB))
            End If
            '規制種別5.
            dr = dtReg.Select("REGULATION_ID = '" & P_strRegulation_Type_05 & "'")
            If dr.Count > 0 Then
                Me.IngredientSpread_Sheet.ColumnHeader.Cells(1, 24).Text = Convert.ToString(dr(0).Item(C_REGULATION_ABB))
                ' Column 25 is made visible only when type 5 is found, and column 29 only when
                ' type 7 is found. Nothing here hides either column again, so otherwise they keep
                ' their current visibility.
                Me.IngredientSpread_Sheet.Columns.Item(25).Visible = True
            End If
            '規制種別6.
            dr = dtReg.Select("REGULATION_ID = '" & P_strRegulation_Type_06 & "'")
            If dr.Count > 0 Then
                Me.IngredientSpread_Sheet.ColumnHeader.Cells(1, 26).Text = Convert.ToString(dr(0).Item(C_REGULATION_ABB))
            End If
            '規制種別7.
            dr = dtReg.Select("REGULATION_ID = '" & P_strRegulation_Type_07 & "'")
            If dr.Count > 0 Then
                Me.IngredientSpread_Sheet.ColumnHeader.Cells(1, 28).Text = Convert.ToString(dr(0).Item(C_REGULATION_ABB))
                Me.IngredientSpread_Sheet.Columns.Item(29).Visible = True
            End If
            '規制種別8.
            dr = dtReg.Select("REGULATION_ID = '" & P_strRegulation_Type_08 & "'")
            If dr.Count > 0 Then
                Me.IngredientSpread_Sheet.ColumnHeader.Cells(1, 30).Text = Convert.ToString(dr(0).Item(C_REGULATION_ABB))
            End If
            '規制種別9.
            dr = dtReg.Select("REGULATION_ID = '" & P_strRegulation_Type_09 & "'")
            If dr.Count > 0 Then
                Me.IngredientSpread_Sheet.ColumnHeader.Cells(1, 32).Text = Convert.ToString(dr(0).Item(C_REGULATION_ABB))
            End If


        Catch ex As Exception
            Throw ex
        Finally
            '==============================
            'DBクローズ
            db.subCloseDB()
            Common.CommonLog.Loggers.Out.Info("subSetDetailTitle() end")
        End Try
    End Sub
    ''' <summary>
    ''' 材料構成物質情報を更新
    ''' </summary>
    Private Sub subUpdateSubstanceInfo(ByVal pblnInapplicability As Boolean, Optional ByVal blnInit As Boolean = False)

        ' Refreshes the substance columns of every detail row by looking up the row's CAS number
        ' in the substance master read through C_SUBSTANCE_SQL. pblnInapplicability reaches
        ' subClearSubstance only for rows skipped because of a blank CAS number. blnInit = True
        ' turns that blank check off.
        Common.CommonLog.Loggers.Out.Info("subUpdateSubstanceInfo(Boolean) start")
        ' Declared as Nothing outside the Try so the Catch can tell whether a connection was ever
        ' created.
        Dim db As SQLiteDBHelper = Nothing
        Try
            Dim dtSubstance As Common.CommonDataSet.MaterialDataTableDataTable
            Dim drSub() As DataRow
            Dim ddr As IngredientInfoDataTableRow
            Dim dtInfo As DataTable
            Dim dtSubstanceKey As DataTable
            Dim drReader As SQLiteDataReader


            dtSubstance = New Common.CommonDataSet.MaterialDataTableDataTable
            db = New SQLiteDBHelper(P_strDataPath & P_strDbName)

            '==============================
            'DBオープン
            db.subOpenDB()

            drReader = Nothing
            dtSubstanceKey = New DataTable

            ' The connection is closed right after this single query, before the row loop, so
            ' every lookup below runs on in-memory data.
            Call db.subExecuteDataTable(C_SUBSTANCE_SQL, Nothing, dtSubstanceKey)

            '==============================
            'DBクローズ
            db.subCloseDB()

            'メモリデータテーブルに物質データを格納
            dtSubstance.Merge(dtSubstanceKey, True, System.Data.MissingSchemaAction.Ignore)

            'バックアップデータ生成
            dtInfo = DetailDataSet.IngredientInfoDataTable.Copy

            Dim li As Integer
            ' dtInfo was copied before any row is changed, so olddr gives subSetSubstance each
            ' row's values from before this pass. Rows are matched to the copy by index, so the
            ' loop must not add, remove or reorder rows.
            For li = 0 To DetailDataSet.IngredientInfoDataTable.Rows.Count - 1

                ddr = DetailDataSet.IngredientInfoDataTable.Rows(li)

                Dim olddr As IngredientInfoDataTableRow
                olddr = dtInfo.Rows(li)


                ' Outside init mode, a row with a null or empty CAS number is cleared using the
                ' caller's pblnInapplicability and gets no lookup.
                If Not blnInit Then
                    '当該行のCAS番号に値がない場合は処理を飛ばす
                    If ddr.IsCAS番号Null OrElse String.IsNullOrEmpty(ddr.CAS番号) Then
                        Call subClearSubstance(li, False, pblnInapplicability)
                        Continue For
                    End If
                End If


                ' This is set before the Select, so every row's lookup is case-sensitive.
                dtSubstance.CaseSensitive = True
                'CAS番号を元に物質データを取得
                drSub = dtSubstance.Select("CAS番号 = '" & ddr.CAS番号.Replace("'", "''") & "'")
                ' When the master has no entry for the CAS number, the row is cleared with True as
                ' the third argument, whatever pblnInapplicability is.
                If drSub.Length <= 0 Then
                    Call subClearSubstance(li, False, True)
                    Continue For
                End If

                ' Clearing with False comes before the refill, so values from an earlier lookup do
                ' not remain. If the master holds the CAS number more than once, only drSub(0) is
                ' used.
                Call subClearSubstance(li, False, False)     '補足情報をクリア

                '物質群1行目に一致する物質データが存在する場合、各ソースコントロールに該当する物質データを設定していく
                Call subSetSubstance(ddr, CType(drSub(0), MaterialDataTableRow), olddr, P_blnSubUpdateFlg)
            Next
        Catch ex As Exception
            ' Closes the connection when a step fails; the connection may already have been closed
            ' after the query.
            If db IsNot Nothing Then db.subCloseDB()
            Throw ex
        Finally
            Common.CommonLog.Loggers.Out.Info("subUpdateSubstanceInfo(Boolean) end")
        End Try
    End Sub

    '============================================================================================
    '　処理　　：マージキーを設定する
    '============================================================================================
    Private Sub subSetMargeKey()

        ' Numbers three nested grouping keys for each row (class from 階層名称, parts, and quality
        ' from the 材質 fields), so consecutive rows with equal names share a key and get a merge
        ' flag. The counters intNewClassNo, intNewPartsNo and intNewQualiNo are class fields and
        ' are not reset here, so numbering continues from their current values.
        Common.CommonLog.Loggers.Out.Info("subSetMargeKey() start")

        Try
            Dim drOld, drCurent As IngredientInfoDataTableRow

            For i As Integer = 0 To DetailDataSet.IngredientInfoDataTable.Rows.Count - 1
                drCurent = DetailDataSet.IngredientInfoDataTable.Rows(i)

                '1行目は必ず新規
                If (i = 0) Then
                    ' Row 0 has no row above it, so it always takes the next value of all three
                    ' counters. Its merge flags are not touched here.
                    intNewClassNo = intNewClassNo + 1
                    drCurent.NewClassNo = intNewClassNo

                    intNewPartsNo = intNewPartsNo + 1
                    drCurent.NewPartsNo = intNewPartsNo

                    intNewQualiNo = intNewQualiNo + 1
                    drCurent.NewQualiNo = intNewQualiNo
                    Continue For
                End If

                ' Each row is compared only with the row directly above it. Equal rows separated
                ' by a different row therefore get different keys.
                drOld = DetailDataSet.IngredientInfoDataTable.Rows(i - 1)

                '階層名称が、1つ上の行と同一ならば、新たな階層キーに１つ上の行の値を設定
                If drCurent.階層名称 = drOld.階層名称 Then
                    ' Example with the counter at 0: 階層名称 values A, A, B give NewClassNo 1, 1, 2,
                    ' and only the second row gets MargeFlg1.
                    drCurent.NewClassNo = drOld.NewClassNo
                    '画面表示セルのマージフラグ：ON
                    drCurent.MargeFlg1 = C_MARGED_FLG
                Else
                    '新たなシーケンス値の採番⇒新たな階層キーに設定
                    intNewClassNo = intNewClassNo + 1
                    ' A flag that a row already held is not cleared on this branch. subSetMargeFlg
                    ' recomputes all three flags from the keys.
                    drCurent.NewClassNo = intNewClassNo
                    'マージフラグは立てない
                End If

                '以降、部品の展開きーもおなじ

                '部品名称・階層名称が、1つ上の行と同一ならば、新たな部品キーに１つ上の行の値を設定
                If drCurent.部品名称 = drOld.部品名称 AndAlso drCurent.階層名称 = drOld.階層名称 Then
                    ' The parts key also needs an equal 階層名称, so the same 部品名称 under a different
                    ' 階層 starts a new parts key.
                    drCurent.NewPartsNo = drOld.NewPartsNo
                    '画面表示セルのマージフラグ：ON
                    drCurent.MargeFlg2 = C_MARGED_FLG
                Else
                    '新たなシーケンス値の採番⇒新たな部品キーに設定
                    intNewPartsNo = intNewPartsNo + 1
                    drCurent.NewPartsNo = intNewPartsNo
                    'マージフラグは立てない
                End If


                '品質キーの展開

                '材質名称・材質分類記号・材質用途・部品名称・階層名称
                If drCurent.材質名称 = drOld.材質名称 AndAlso _
                     drCurent.材質分類記号 = drOld.材質分類記号 AndAlso _
                     drCurent.材質用途 = drOld.材質用途 AndAlso _
                     drCurent.部品名称 = drOld.部品名称 AndAlso _
                     drCurent.階層名称 = drOld.階層名称 Then
                    '直ぐ上の行と全て同じなら、１つ上の行と同じ品質キーを設定する
                    drCurent.NewQualiNo = drOld.NewQualiNo
                    '画面表示セルのマージフラグ：ON
                    drCurent.MargeFlg3 = C_MARGED_FLG
                Else
                    '新たなシーケンス値の採番⇒新たな品質キーに設定
                    intNewQualiNo = intNewQualiNo + 1
                    ' The quality key is reused only when all five compared fields match the row
                    ' above; otherwise the next quality counter value is taken.
                    drCurent.NewQualiNo = intNewQualiNo
                    'マージフラグは立てない
                End If
            Next
        Catch ex As Exception
            Throw ex
        Finally
            Common.CommonLog.Loggers.Out.Info("subSetMargeKey() end")
        End Try
    End Sub

    ''' <summary>
    ''' マージフラグを設定する
    ''' </summary>
    Public Sub subSetMargeFlg()

        ' Recomputes MargeFlg1 to MargeFlg3 for every row from the keys alone, comparing each row
        ' with the one directly above. Unlike subSetMargeKey, it also clears flags, so the flags
        ' always reflect the current keys.
        Common.CommonLog.Loggers.Out.Info("subSetMargeFlg() start")
        Try
            Dim drCurent, drOld As IngredientInfoDataTableRow
            For intRecordNo As Integer = 0 To DetailDataSet.IngredientInfoDataTable.Rows.Count - 1
                drCurent = DetailDataSet.IngredientInfoDataTable.Rows(intRecordNo)

                '1行目は必ずスペース
                If (intRecordNo = 0) Then
                    ' Row 0 has nothing above it to merge with, so all three flags are emptied.
                    drCurent.MargeFlg1 = String.Empty
                    drCurent.MargeFlg2 = String.Empty
                    drCurent.MargeFlg3 = String.Empty
                    Continue For
                End If

                'その後の行はオフセット行＝１と比較してマージフラグを設定していく

                drOld = DetailDataSet.IngredientInfoDataTable.Rows(intRecordNo - 1)

                '直ぐ上の行の新階層キーと同じなら、マージフラグを立てる
                If drCurent.NewClassNo = drOld.NewClassNo Then
                    drCurent.MargeFlg1 = C_MARGED_FLG
                Else
                    drCurent.MargeFlg1 = String.Empty
                End If

                '直ぐ上の行の新部品キーと同じなら、マージフラグを立てる
                If drCurent.NewPartsNo = drOld.NewPartsNo Then
                    drCurent.MargeFlg2 = C_MARGED_FLG
                Else
                    drCurent.MargeFlg2 = String.Empty
                End If

                '直ぐ上の行の新品質キーと同じなら、マージフラグを立てる
                If drCurent.NewQualiNo = drOld.NewQualiNo Then
                    drCurent.MargeFlg3 = C_MARGED_FLG
                Else
                    drCurent.MargeFlg3 = String.Empty
                End If
            Next
        Catch ex As Exception
            Throw ex
        Finally
            Common.CommonLog.Loggers.Out.Info("subSetMargeFlg() end")
        End Try
    End Sub

    ''' <summary>
    ''' オールNULLフラグを設定する(指定行のみ)
    ''' </summary>
    ''' <remarks>
    ''' オールNULLならフラグを更新、そうでない場合オールNULLフラグの解除を行う。
    ''' ①引数にて行番号を指定している場合は、指定された行のデータのフラグのON/OFF更新する
    ''' ②引数なしの場合は全行データのフラグのON/OFF更新する
    ''' </remarks>
    Public Sub subSetAllNullFlg(Optional ByVal intRow As Integer = -1)
        Dim li As Integer
        Try
            ' Any index that is negative or not less than the row count, not only the default -1,
            ' falls back to checking every row. Example: with 3 rows, intRow = 5 checks rows 0 to
            ' 2, and intRow = 1 checks only row 1.
            If intRow = -1 OrElse intRow < 0 OrElse intRow >= DetailDataSet.IngredientInfoDataTable.Rows.Count Then
                For li = 0 To DetailDataSet.IngredientInfoDataTable.Rows.Count - 1
                    Call subCheckAllNull(li)
                Next
                ' Returns here so the single-row call below is not also made with the out-of-range
                ' index.
                Exit Sub
            End If
            Call subCheckAllNull(intRow)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' 行内の各データがすべてNULLであることのチェック
    ''' </summary>
    Private Sub subCheckAllNull(ByVal intRow As Integer)
        Try
            Dim drRow As IngredientInfoDataTableRow
            ' No range check here; subSetAllNullFlg passes only valid indexes.
            drRow = DetailDataSet.IngredientInfoDataTable.Item(intRow)
            ' All 26 text fields must be null or empty, and 任意報告物質該当 must be False. Unlike
            ' funcintREGULATIONCount, a value made only of spaces counts as filled here. NewFlg is
            ' overwritten in both branches, so any other value it held is replaced.
            If String.IsNullOrEmpty(drRow.階層名称) AndAlso _
                String.IsNullOrEmpty(drRow.階層員数) AndAlso _
                String.IsNullOrEmpty(drRow.部品名称) AndAlso _
                String.IsNullOrEmpty(drRow.部品員数) AndAlso _
                String.IsNullOrEmpty(drRow.材質用途) AndAlso _
                String.IsNullOrEmpty(drRow.材質分類記号) AndAlso _
                String.IsNullOrEmpty(drRow.材質名称) AndAlso _
                String.IsNullOrEmpty(drRow.材質質量) AndAlso _
                String.IsNullOrEmpty(drRow.材質単位) AndAlso _
                String.IsNullOrEmpty(drRow.材質公的規格) AndAlso _
                String.IsNullOrEmpty(drRow.材質コメント) AndAlso _
                String.IsNullOrEmpty(drRow.物質群) AndAlso _
                String.IsNullOrEmpty(drRow.CAS番号) AndAlso _
                String.IsNullOrEmpty(drRow.含有率) AndAlso _
                String.IsNullOrEmpty(drRow.物質コメント) AndAlso _
                Not drRow.任意報告物質該当 AndAlso _
                String.IsNullOrEmpty(drRow.LR01) AndAlso _
                String.IsNullOrEmpty(drRow.LR02) AndAlso _
                String.IsNullOrEmpty(drRow.LR03) AndAlso _
                String.IsNullOrEmpty(drRow.LR04) AndAlso _
                String.IsNullOrEmpty(drRow.LR05) AndAlso _
                String.IsNullOrEmpty(drRow.LR06) AndAlso _
                String.IsNullOrEmpty(drRow.LR07) AndAlso _
                String.IsNullOrEmpty(drRow.IC01) AndAlso _
                String.IsNullOrEmpty(drRow.IC02) AndAlso _
                String.IsNullOrEmpty(drRow.RoHS_Inapplicability) AndAlso _
                String.IsNullOrEmpty(drRow.ELV_Inapplicability) Then
                '上記条件がすべて成立する場合、オールNULLフラグをたてる
                drRow.NewFlg = C_ALLNULL
            Else
                'オールNULLフラグを消す
                drRow.NewFlg = String.Empty
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' 入力エラーチェック
    ''' </summary>
    ''' <param name="pdtError">メッセージDataTable</param>
    ''' <returns>True：エラーなし、False：エラーあり</returns>
    Private Function funcblnTempErrorCheck(ByRef pdtError As DataTable) As Boolean
        ' Validates the grid row by row. For each failed check it adds one message to pdtError and
        ' colours the cell. The log lines use the name funcblnErrorCheck.
        Common.CommonLog.Loggers.Out.Info("funcblnErrorCheck(DataTable) start")

        Dim dtrDetail As IngredientInfoDataTableRow
        Dim strValue As String = String.Empty
        Dim strE_Message As String = String.Empty

        Try
            ' Loops over the sheet's RowCount but reads flags from the data table at the same
            ' index, so both need the same row order and the table needs at least as many rows as
            ' the sheet.
            For li As Integer = 0 To Me.IngredientSpread_Sheet.RowCount - 1
                dtrDetail = DetailDataSet.IngredientInfoDataTable.Rows(li)

                ' Rows marked as all-null by subCheckAllNull are skipped entirely, so NewFlg must
                ' be current before this check runs.
                If C_ALLNULL.Equals(dtrDetail.NewFlg) Then
                    Continue For
                End If

                '前にマージされた項目ならここではチェックを行わない
                If Not dtrDetail.MargeFlg1 = C_MARGED_FLG Then
                    '寸法が入力されており、数値でない場合エラー

                    'Nullまたは半角数字体とする（空であればスルー）
                    strValue = String.Empty
                    ' Column 1 is checked only where MargeFlg1 is not set, that is, on the first
                    ' row of each class group.
                    If Not String.IsNullOrEmpty(Me.IngredientSpread_Sheet.Cells(li, 1).Value) Then
                        ' The value goes through CDec, is formatted with "0.####" and is passed to
                        ' convertDecimalNumber with 1. The format drops trailing zeros and rounds
                        ' to four decimals: 12.5000 becomes "12.5" and 0.123456 becomes "0.1235".
                        strValue = CommonUtils.convertDecimalNumber(CStr(CDec(Me.IngredientSpread_Sheet.Cells(li, 1).Value).ToString("0.####")), 1)
                    End If
                    If (P_FuncNullChk(strValue) = True AndAlso _
                        P_FunCheckNum(strValue) = False) Then
                        strE_Message = String.Empty
                        ' The message is the column's caption from header row 1 followed by the
                        ' group caption from header row 0 in brackets. The reported row number is
                        ' li + 1, counting from 1.
                        strE_Message = funcstrGetHeaderCellText(1, 1) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 0) & P_FuncRightBrackets()
                        'AE00053=指定された{0}の値が無効です。
                        P_SubSetMsg("AE00053", strFormName, (li + 1).ToString, strE_Message, pdtError)
                        P_SubSetErrorColor(Me.IngredientSpread_Sheet, li, 1, False)
                    End If
                End If

                ' Column 3 is checked only on the first row of each parts group (MargeFlg2 not
                ' set), using the same conversion as column 1.
                If Not dtrDetail.MargeFlg2 = C_MARGED_FLG Then
                    '員数が入力されており、数値でない場合エラー
                    strValue = String.Empty
                    If Not String.IsNullOrEmpty(Me.IngredientSpread_Sheet.Cells(li, 3).Value) Then
                        strValue = CommonUtils.convertDecimalNumber(CStr(CDec(Me.IngredientSpread_Sheet.Cells(li, 3).Value).ToString("0.####")), 1)
                    End If
                    If (P_FuncNullChk(strValue) = True AndAlso _
                            P_FuncNullChk(strValue) = True AndAlso _
                            P_FunCheckNum(strValue) = False) Then
                        strE_Message = String.Empty
                        strE_Message = funcstrGetHeaderCellText(1, 3) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 2) & P_FuncRightBrackets()
                        P_SubSetMsg("AE00055", strFormName, (li + 1).ToString, strE_Message, pdtError)
                        P_SubSetErrorColor(Me.IngredientSpread_Sheet, li, 3, False)
                    End If
                End If


                ' Columns 7, 9 and 10 are checked only on the first row of each quality group,
                ' where MargeFlg3 is not set.
                If Not dtrDetail.MargeFlg3 = C_MARGED_FLG Then

                    '質量が入力されており、数値でない場合エラー
                    strValue = String.Empty
                    If Not String.IsNullOrEmpty(Me.IngredientSpread_Sheet.Cells(li, 7).Value) Then
                        strValue = CommonUtils.convertDecimalNumber(CStr(CDec(Me.IngredientSpread_Sheet.Cells(li, 7).Value).ToString("0.####")), 1)
                    End If
                    If (P_FuncNullChk(strValue) = True AndAlso _
                            P_FunCheckNum(strValue) = False) Then
                        strE_Message = String.Empty
                        strE_Message = funcstrGetHeaderCellText(1, 7) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 4) & P_FuncRightBrackets()
                        P_SubSetMsg("AE00057", strFormName, (li + 1).ToString, strE_Message, pdtError)
                        P_SubSetErrorColor(Me.IngredientSpread_Sheet, li, 7, False)
                    End If

                    '規格が入力される場合に以下のチェックを行う
                    strValue = String.Empty

                    '規格－製品指定コードに「@」が含まれない
                    strValue = CStr(Me.IngredientSpread_Sheet.Cells(li, 9).Value)
                    ' Columns 9 and 10 are read as plain text without numeric conversion and are
                    ' rejected only when they contain "@".
                    If (P_FuncNullChk(strValue) = True AndAlso _
                        strValue.Contains("@")) Then
                        strE_Message = String.Empty
                        strE_Message = funcstrGetHeaderCellText(1, 9) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 4) & P_FuncRightBrackets()
                        P_SubSetMsg("AE00199", strFormName, (li + 1).ToString, strE_Message, pdtError)
                        P_SubSetErrorColor(Me.IngredientSpread_Sheet, li, 9, False)
                    End If

                    strValue = String.Empty
                    '規格－製品外見色に「@」が含まれない
                    strValue = CStr(Me.IngredientSpread_Sheet.Cells(li, 10).Value)
                    If (P_FuncNullChk(strValue) = True AndAlso _
                        strValue.Contains("@")) Then
                        strE_Message = String.Empty
                        strE_Message = funcstrGetHeaderCellText(1, 10) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 4) & P_FuncRightBrackets()
                        P_SubSetMsg("AE00200", strFormName, (li + 1).ToString, strE_Message, pdtError)
                        P_SubSetErrorColor(Me.IngredientSpread_Sheet, li, 10, False)
                    End If
                End If

                '以下は基本的にマージフラグのチェックは行わない

                '含有率が入力されており、数値でない場合エラー
                strValue = String.Empty
                ' Columns 13 and 14 are checked on every row that is not all-null, whatever its
                ' merge flags. Column 13 is tested as raw text with P_FunCheckNum, without the
                ' CDec formatting used for columns 1, 3 and 7.
                strValue = CStr(Me.IngredientSpread_Sheet.Cells(li, 13).Value)
                If (P_FuncNullChk(strValue) = True AndAlso _
                        P_FunCheckNum(strValue) = False) Then
                    strE_Message = String.Empty
                    strE_Message = funcstrGetHeaderCellText(1, 13) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 11) & P_FuncRightBrackets()
                    P_SubSetMsg("AE00059", strFormName, (li + 1).ToString, strE_Message, pdtError)
                    P_SubSetErrorColor(Me.IngredientSpread_Sheet, li, 13, False)
                End If

                '含有率に「@」が含まれない
                strValue = String.Empty
                strValue = CStr(Me.IngredientSpread_Sheet.Cells(li, 14).Value)
                ' Column 14 is rejected when it contains "@", and its message uses the same header
                ' row 0 group caption (column 11) as column 13.
                If (P_FuncNullChk(strValue) = True AndAlso _
                    strValue.Contains("@")) Then
                    strE_Message = String.Empty
                    strE_Message = funcstrGetHeaderCellText(1, 14) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 11) & P_FuncRightBrackets()
                    P_SubSetMsg("AE00208", strFormName, (li + 1).ToString, strE_Message, pdtError)
                    P_SubSetErrorColor(Me.IngredientSpread_Sheet, li, 14, False)
                End If
            Next

            ' The result counts every row in pdtError, including rows it already held when passed
            ' in. A caller that reuses the table gets False even when this sheet adds no errors.
            If pdtError.Rows.Count > 0 Then
                funcblnTempErrorCheck = False
            Else
                funcblnTempErrorCheck = True
            End If
        Catch ex As Exception
            Throw ex
        Finally
            Common.CommonLog.Loggers.Out.Info("funcblnErrorCheck(DataTable) end RETURN=" & funcblnTempErrorCheck)
        End Try
    End Function

    ''' <summary>
    ''' 物質各項目が空かどうか確認する
    ''' </summary>
    Private Function funcblnCheckSubstanceIsNull(ByVal intRow As Integer) As Boolean
        ' Returns True only when 物質群, CAS番号, 含有率 and 物質コメント are all null or empty in the given
        ' row. Other columns, including the LR and IC fields, do not affect the result.
        funcblnCheckSubstanceIsNull = False
        Try
            Dim drRow As IngredientInfoDataTableRow
            ' intRow must be a valid index into the detail table; otherwise the lookup throws and
            ' the Catch rethrows it.
            drRow = DetailDataSet.IngredientInfoDataTable.Item(intRow)
            If String.IsNullOrEmpty(drRow.物質群) AndAlso _
                String.IsNullOrEmpty(drRow.CAS番号) AndAlso _
                String.IsNullOrEmpty(drRow.含有率) AndAlso _
                String.IsNullOrEmpty(drRow.物質コメント) Then
                Return True
            End If
        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Function
End Class
