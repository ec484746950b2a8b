' Lets the user import compounding ingredient data from a single IEC XML file or from an archive
' of such files, check each file, and show the result in the CompoundSpread grid. subSetLanguage
' must run first, because it loads the translated texts (including the unit label used when
' formatting grid rows) and the ini flag that switches schema checking on. subSetAddCompoud is
' called once per chosen file; its first-call flag resets the shared error table and file counter,
' so errors and file numbers build up across the calls that follow. Errors are shown in a separate
' A_ContentsError window. A successful import sets blnAcoump, so going back to the basic info
' screen later deletes the working folder. blnBack decides whether closing the form returns to
' that screen or ends the whole process.
Imports System.Drawing
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.Xml
Imports Common
Imports Common.CommonUtils
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports Common.CommonDataSet
Imports log4net

''' <summary>
''' 複数配合成分情報取込み（A_Compounding）クラス
''' </summary>
''' <remarks></remarks>
Partial Public Class A_Compounding
    Inherits System.Windows.Forms.Form

    ' IECファイルの拡張子

    ' 言語変換CMクラス

    ' フォーム用変数
    Private strVer As String = String.Empty                           ' バージョン
    ''' <summary>
    ''' Not read or written by any method here.
    ''' </summary>
    Private strXMLpath As String = String.Empty                       ' XML保存パス
    ''' <summary>
    ''' Set in subSetOthersLan to the middle part of the translated title only.
    ''' </summary>
    Private strFormName As String = String.Empty                      ' フォームタイトル
    ''' <summary>
    ''' Not used by funcstrArea, whose local variable of the same name hides this field.
    ''' </summary>
    Private strArea As String = String.Empty                          ' 対象地域

    ' フォーム用クラス
    Private strTempPath As String = String.Empty                      ' 一時パス


    '変数定義 START -------------------------------------------------------------------

    ' 基本情報データ

    ' 依頼者情報データ
    ' 確認者情報データ
    ' 発行者情報データ


    '　製品情報データ

    '　成分情報データ
    Dim dtbElementData As New Common.CommonDataSet.IngredientInfoDataTableDataTable

    '　規制情報データ

    ' 選択ファイル群

    ' 選択フォルダパス
    Dim strFolderPath As String = String.Empty

    ' XMLファイル
    Dim strXmlFile As String = String.Empty

    ' 組み込み対象内容フォーム

    ' No.
    Private intNo As Integer = 0

    ' 対象地域.
    Dim dtbArea As New DataTable

    ' ファイルが組み込まれているかどうかを確認する
    Dim blnAcoump As Boolean = False

    ' 決定数
    Dim strDecision As String = String.Empty
    ' 一時保存数
    Dim strTempSave As String = String.Empty

    ' エラー内容用変数
    Private strNoInput As String = String.Empty

    ' Message用変数
    Private strTransmit As String = String.Empty

    ' Message用変数
    Private strOutTransmit As String = String.Empty
    ' XML最終ファイル名
    Private strXMLName As String = "Article_Merge.xml"
    ' XML最終ファイル名
    Private strXMLLastName As String = "Article_Merge_Last.xml"

    ' 作業用ディレクトリパス
    Private strTempWork As String = "Work"

    ' IECディレクトリパス
    Private strTempIec As String = "iecTemp"
    ' 社内フォーマットディレクトリパス
    Private strTempShai As String = "shaiTemp"

    ' 「単位」時用変数
    Private strUnit As String = String.Empty

    ' IECファイル
    Dim strFile_IEC As String = C_IEC

    ' IECxmlファイル
    Dim strARTICLEA As String = "Article_"

    '最終日付ディレクトリ("00000000"固定)
    Private strLastCd As String = "00000000"

    ' 画面戻りフラグ
    Private blnBack As Boolean = False

    ''' <summary>
    ''' Value of the XMLValidationChk key read from Article.INI in subSetLanguage; subSetAddCompoud
    ''' runs the schema check only when it is exactly "0".
    ''' </summary>
    Private strIniData As String = String.Empty
    ''' <summary>
    ''' ファイル数バッチ用
    ''' </summary>
    ''' <remarks></remarks>
    Private intFileCnt As Integer = 0

    ''アラートデータテーブル
    Dim dtError As DataTable = New Common.CommonDataSet.ErrorDataTableDataTable

    ''' <summary>
    ''' 基本情報ボタン押下処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subBtnBasicInfoClick(ByVal sender As Object, ByVal e As EventArgs) Handles btn_BasicInfo.Click
        ' The form is disabled for the whole handler, and the Finally block enables it again, even
        ' when the confirmation causes an early exit.
        Try
            CommonLog.Loggers.Out.Info("subBtnBasicInfoClick(Object, EventArgs) start")
            P_SubDisable(Me)

            '確認メッセージ
            If P_FuncMsgDisp("AW10039", 1, "") = 2 Then
                ' A confirmation result of 2 leaves the user on this screen with nothing deleted.
                Exit Sub
            End If

            'ファイルが組み込まれている場合、作業フォルダを削除する
            If blnAcoump Then
                ' blnAcoump becomes True only at the end of a successful subSetAddCompoud, so the
                ' folder at strXmlFile is removed only after data has been imported.
                comFileIo = New Common.CommonFileIo
                If comFileIo.funcBoolExistsFolder(strXmlFile) Then
                    comFileIo.funcBoolRemoveAll(strXmlFile, True)
                End If
            End If

            ' Must be set before Close, because subFormClosing skips the exit confirmation and the
            ' process kill only when this flag is True.
            blnBack = True
            Me.Close()
            Me.Dispose()
            setFromSize()

            '基本情報画面を表示する
            My.Forms.A_BasicInfo.Height = P_intHeigth
            ' The basic info form reuses the shared size values and copies this form's maximized
            ' or normal state, so the screen change keeps the window layout.
            My.Forms.A_BasicInfo.Width = P_intWidth
            My.Forms.A_BasicInfo.StartPosition = FormStartPosition.CenterScreen
            If Me.WindowState = FormWindowState.Maximized Then
                My.Forms.A_BasicInfo.WindowState = FormWindowState.Maximized
            Else
                My.Forms.A_BasicInfo.WindowState = FormWindowState.Normal
            End If
            My.Forms.A_BasicInfo.Show()

        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            P_SubEnable(Me)
            CommonLog.Loggers.Out.Info("subBtnBasicInfoClick(Object, EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' 管理情報チェック変更処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subChkAdminInformationCheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chk_AdminInformation.CheckedChanged
        ' Each checkbox handler below only calls its display routine; any exception is logged and
        ' shown as a generic message instead of reaching WinForms.
        Try
            CommonLog.Loggers.Out.Info("subChkAdminInformationCheckedChanged(Object, EventArgs) start")
            subKanriDisplay()
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subChkAdminInformationCheckedChanged(Object, EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' 発行者情報チェック変更処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subChkPublisherInformationCheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chk_PublisherInformation.CheckedChanged
        Try
            CommonLog.Loggers.Out.Info("subChkPublisherInformationCheckedChanged(Object, EventArgs) start")
            ' Refreshes the publisher section for the new checkbox state.
            subHakkoDisplay()
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subChkPublisherInformationCheckedChanged(Object, EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' 承認情報チェック変更処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subChkApprovalInformationCheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chk_ApprovalInformation.CheckedChanged
        Try
            CommonLog.Loggers.Out.Info("subChkApprovalInformationCheckedChanged(Object, EventArgs) start")
            ' Refreshes the approval section for the new checkbox state.
            subSyouninDisplay()
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subChkApprovalInformationCheckedChanged(Object, EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' 依頼情報チェック変更処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subChkReplyInformationCheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chk_ReplyInformation.CheckedChanged
        Try
            CommonLog.Loggers.Out.Info("subChkReplyInformationCheckedChanged(Object, EventArgs) start")
            ' Refreshes the request section for the new checkbox state.
            subIraiDisplay()
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subChkReplyInformationCheckedChanged(Object, EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' 製品情報チェック変更処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subChkProductInformationCheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chk_ProductInformation.CheckedChanged
        Try
            CommonLog.Loggers.Out.Info("subChkProductInformationCheckedChanged(Object, EventArgs) start")
            ' Refreshes the product section for the new checkbox state.
            subSeihinDisplay()
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subChkProductInformationCheckedChanged(Object, EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' 画面終了処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subFormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        CommonLog.Loggers.Out.Info("subFormClosing([Object],ScrollEventArgs) start")
        Try
            ' blnBack is False when the user closes the window directly rather than going back
            ' through btn_BasicInfo.
            If Not blnBack Then
                '終了確認メッセージ
                If P_FuncMsgDisp("AW10019", 1, "").Equals(2) Then
                    ' A confirmation result of 2 cancels the close and leaves the form open.
                    e.Cancel = True
                    Exit Sub
                End If
                ' The Owner must be an A_BasicInfo, or the cast throws and the catch reports it;
                ' its closing routine runs before the process ends.
                CType(Me.Owner, A_BasicInfo).subBasicClosing()
                'プロセスを終了する
                Dim intProcessId As Integer = Process.GetCurrentProcess().Id
                ' The current process is looked up by its own id and killed, so the application
                ' ends here instead of returning to other forms.
                Process.GetProcessById(intProcessId).Kill()
                e.Cancel = False
            End If
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subFormClosing([Object],ScrollEventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' セル入力開始時処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CompoundSpread_EnterCell(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EnterCellEventArgs) Handles CompoundSpread.EnterCell
        Try
            CommonLog.Loggers.Out.Info("CompoundSpread_EnterCell(Object,KeyPressEventArgs) start")
            ' Both branches set the same value, so the IME is turned off for every cell the user
            ' enters.
            Select Case e.Column
                Case 1, 3
                    CompoundSpread_Sheet.Cells(e.Row, e.Column).ImeMode = ImeMode.Off
                Case Else
                    CompoundSpread_Sheet.Cells(e.Row, e.Column).ImeMode = ImeMode.Off
            End Select
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("CompoundSpread_EnterCell(Object,KeyPressEventArgs) end")
        End Try
    End Sub

    Private Sub subCustomHeaderKeyPressNum(ByVal sender As Object, ByVal e As KeyPressEventArgs)
    End Sub

    ''' <summary>
    ''' Deleteキー押下時、選択範囲をクリアする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subCustomHeaderDataGridViewKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles CompoundSpread.KeyDown
        ' Delete clears cell data in unlocked columns instead of leaving the key to the spread's
        ' default handling.
        If e.KeyCode = Keys.Delete Then
            Dim intSelCount As Integer = CompoundSpread_Sheet.SelectionCount
            If intSelCount > 0 Then
                ' Each selected range is handled in turn; a range is cleared only if none of its
                ' columns is locked.
                For i As Integer = 0 To CompoundSpread_Sheet.SelectionCount - 1
                    Dim crSelection As CellRange = CompoundSpread_Sheet.GetSelections()(i)
                    ' Only the range's first column is tested here; the inner loop below tests
                    ' every column the range covers.
                    If Not CompoundSpread_Sheet.Columns(crSelection.Column).Locked Then
                        'ロック列が含まれているかどうか
                        Dim blnLocked As Boolean = False
                        For j As Integer = crSelection.Column To crSelection.Column + crSelection.ColumnCount - 1
                            If CompoundSpread_Sheet.Columns(j).Locked Then
                                blnLocked = True
                                Exit For
                            End If
                        Next
                        If blnLocked Then
                            ' This leaves the outer loop, so once one range touches a locked
                            ' column, the ranges after it are not cleared either.
                            Exit For
                        End If
                        ' The final True argument limits the clear to cell data, so locks and
                        ' background colours set by subSetAddCompoud stay.
                        CompoundSpread_Sheet.ClearRange(crSelection.Row, crSelection.Column, crSelection.RowCount, crSelection.ColumnCount, True)
                    End If
                Next
            Else
                ' With no selection only the active cell is cleared, unless its column is locked.
                If Not CompoundSpread_Sheet.Columns(CompoundSpread_Sheet.ActiveColumnIndex).Locked Then
                    ' Clears a one-by-one range at the active row and column.
                    CompoundSpread_Sheet.ClearRange(CompoundSpread_Sheet.ActiveRowIndex, CompoundSpread_Sheet.ActiveColumnIndex, 1, 1, True)
                End If
            End If
            ' Marked as handled even when nothing was cleared, so the spread never runs its own
            ' Delete processing.
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' サブエディタを開かないようにする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CompoundSpread_SubEditorOpening(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SubEditorOpeningEventArgs) Handles CompoundSpread.SubEditorOpening
        CommonLog.Loggers.Out.Info("CompoundSpread_SubEditorOpening(System.Object, System.EventArgs) start")
        Try
            ' Every sub editor request is cancelled, so cells can only be edited in place.
            e.Cancel = True
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("CompoundSpread_SubEditorOpening(System.Object, System.EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' 複数配合成分情報取込み（A_Compounding）クラスの初期化処理
    ''' </summary>
    ''' <overloads>Sub New()</overloads>
    ''' <remarks>コンストラクタ
    ''' </remarks>
    Public Sub New()
        CommonLog.Loggers.Out.Info("New() start")

        Try
            ' この呼び出しは、Windows フォーム デザイナで必要です。
            InitializeComponent()

        Catch ex As Exception
            ' Construction errors are logged through the Finally block and then passed on to
            ' whoever creates the form.
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("New() end")
        End Try
    End Sub
    ''' <summary>
    ''' 他言語対応
    ''' </summary>
    ''' <remarks>Sub SetLanguage() </remarks>
    Public Sub subSetLanguage()
        ' Must be called before data is imported, because it fills strUnit and strIniData, which
        ' subSetAddCompoud depends on.
        CommonLog.Loggers.Out.Info("subSetLanguage() start")

        ' The form controls are translated first, then the extra strings, and the fonts are
        ' applied last, after all texts are in place.
        Try
            ' コンストラクタ
            comLanguage = New CommonLanguageManager
            ' 言語変換
            comLanguage.subTranslateForm(Me)
            ' 他の場合メソッド
            subSetOthersLan()
            ' 全てもののフォントを設定
            P_SubSetControlFont(Me)

            '使用するプロジェクトパス
            Dim strProjectDir As String = P_strIecArticleHomePath
            'IniファイルのPath
            Dim strIniFilePath As String = strProjectDir & "Article.INI"

            'iniファイルから値を取得する
            Call P_FuncIniGetIniValue("XMLValidationChk", "XMLValidationChk", strIniFilePath, strIniData)


        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subSetLanguage() end")
        End Try

    End Sub

    ''' <summary>
    ''' 他言語対応
    ''' </summary>
    ''' <remarks>Sub SetOthersLan() </remarks>
    Private Sub subSetOthersLan()
        CommonLog.Loggers.Out.Info("subSetOthersLan() start")
        Try
            ' Clears any earlier error text so each language setup starts with an empty value.
            strNoInput = String.Empty
            'Decision
            strDecision = comLanguage.funcstrTranslatestr(Me.Name, "lbl_Com_Decision", "")
            'Temp Save
            strTempSave = comLanguage.funcstrTranslatestr(Me.Name, "lbl_Com_Temp_Save", "")
            ' Message text taken from the form's txt_C_Message translation entry.
            strTransmit = comLanguage.funcstrTranslatestr(Me.Name, "txt_C_Message", "")
            '単位
            strUnit = comLanguage.funcstrTranslatestr(Me.Name, "lbl_Com_Entries", "")
            'タイトル
            Dim strTitle1 As String = comLanguage.funcstrTranslatestr(Me.Name, "lbl_Title1", "")
            Dim strTitle2 As String = comLanguage.funcstrTranslatestr(Me.Name, "lbl_Title2", "")
            Dim strTitle3 As String = comLanguage.funcstrTranslatestr(Me.Name, "lbl_Title3", "")
            ' The three title parts are padded apart with spaces whose widths depend on the
            ' language; Japanese and Chinese use the same widths, and for any other language name
            ' the title is left unchanged.
            If P_strLanName.Equals("Japanese") Then
                Me.Text = strTitle1 + Space(51) + strTitle2 + Space(42) + strTitle3 + strVer
            ElseIf P_strLanName.Equals("English") Then
                Me.Text = strTitle1 + Space(35) + strTitle2 + Space(32) + strTitle3 + strVer
            ElseIf P_strLanName.Equals("Chinese") Then
                Me.Text = strTitle1 + Space(51) + strTitle2 + Space(42) + strTitle3 + strVer
            End If
            '③画面Noを取得し、条件定数に設定
            strFormName = strTitle2

        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subSetOthersLan() end")
        End Try
    End Sub

    ''' <summary>
    ''' 複数配合成分情報取込み（A_Compounding）クラスのビュー設定処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subSetCompoundView()
        CommonLog.Loggers.Out.Info("subSetCompoundView() start")

        Try
            ' 対象地域の設定
            txt_ObjectEria.Text = funcstrArea()

            '各情報項目のチェックボックス
            chk_AdminInformation.Checked = True
            chk_PublisherInformation.Checked = False
            chk_ApprovalInformation.Checked = False
            chk_ReplyInformation.Checked = False
            chk_ProductInformation.Checked = False

        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subSetCompoundView() end")
        End Try
    End Sub

    ''' <summary>
    '''  表示する対象地域の取得処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Function funcstrArea() As String
        ' Returns an empty string when dtbArea has no rows or the language is not Chinese,
        ' Japanese or English.
        CommonLog.Loggers.Out.Info("funcstrArea() start")

        Try
            ' 対象地域の初期化
            Dim strArea As String = String.Empty
            ''DataTableのRowがある場合
            If dtbArea.Rows.Count > 0 Then
                ' 対象地域.
                Select Case P_strLanName
                    ' Column 0 acts as a presence key, and rows with a blank key are skipped; the
                    ' name is taken from column 1 for Chinese, 2 for Japanese and 3 for English.
                    Case "Chinese"
                        '対象地域行を取得する（空白の場合排除する）
                        For Each drData As DataRow In dtbArea.Rows
                            If Not String.IsNullOrWhiteSpace(drData(0).ToString) Then
                                ' For example, rows ("1","A"), ("","B") and ("3","C") build
                                ' "A,C,", and the trim below turns it into "A,C".
                                strArea = strArea & drData(1).ToString & ","
                            End If
                        Next
                        '地域の末尾の余分な「,」を削除
                        If strArea.Length > 1 Then
                            ' The check is on a length greater than 1, so a string that is a
                            ' single comma is returned unchanged.
                            strArea = strArea.Substring(0, strArea.Length - 1)
                        End If
                    Case "Japanese"
                        '対象地域行を取得する（空白の場合排除する）
                        For Each drData As DataRow In dtbArea.Rows
                            If Not String.IsNullOrWhiteSpace(drData(0).ToString) Then
                                strArea = strArea & drData(2).ToString & ","
                            End If
                        Next
                        '地域の末尾の余分な「,」を削除
                        If strArea.Length > 1 Then
                            strArea = strArea.Substring(0, strArea.Length - 1)
                        End If
                    Case "English"
                        '対象地域行を取得する（空白の場合排除する）
                        For Each drData As DataRow In dtbArea.Rows
                            If Not String.IsNullOrWhiteSpace(drData(0).ToString) Then
                                strArea = strArea & drData(3).ToString & ","
                            End If
                        Next
                        '地域の末尾の余分な「,」を削除
                        If strArea.Length > 1 Then
                            strArea = strArea.Substring(0, strArea.Length - 1)
                        End If
                End Select
            End If

            Return strArea

        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("funcstrArea() end")
        End Try
    End Function

    ''' <summary>
    '''  追加データ用メソッド.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subSetAddCompoud(ByVal strFilePath As String, ByVal blnFirstFlg As Boolean)
        ' blnFirstFlg True starts a new import: the error table and file counter are reset, so
        ' later calls with False add to the earlier results.
        CommonLog.Loggers.Out.Info("subSetAddCompoud(String) start")

        Try
            comCompressFiles = New Common.CommonCompressFiles
            comFileIo = New Common.CommonFileIo
            Dim blnGapFlg As Boolean = False
            If blnFirstFlg Then
                dtError = New Common.CommonDataSet.ErrorDataTableDataTable
            End If
            'フォルダーの中にファイルの拡張子がIEC(.xml)の場合
            'フォルダーの中にファイルの拡張子がIEC(.xml)以外の場合
            Dim intRowsCount As Integer 'エラーカウント（各ファイル毎に処理後の件数を比較し、以降の処理に進むかどうか）
            ' The extension is compared with C_IEC ignoring case; a matching file is checked
            ' directly, and any other file is treated as an archive to extract.
            If String.Compare(C_IEC, Path.GetExtension(strFilePath), True) = 0 Then
                '初回時、カウントクリア
                If blnFirstFlg Then
                    intFileCnt = 0
                End If
                '単一xmlファイルチェック
                intRowsCount = dtError.Rows.Count
                subBlnFileErrorCheck(strFilePath, intFileCnt, dtError)

                ' The counter is raised after each check, so the next file, in this call or a
                ' later one, gets the next index.
                intFileCnt = intFileCnt + 1

                If dtError.Rows.Count <> intRowsCount Then
                    blnGapFlg = True
                End If
                'スキーマチェック（iniファイルを読み込んでスキーマチェックするかどうかを判断する）
                If "0".Equals(strIniData) AndAlso Not Common.CommonXMLFileNORREZA.funcblnSchemaCheck(strFilePath) Then
                    'ファイルはスキーマックＮＧの場合、メッセージを表示して終了する
                    P_FuncMsgDisp("AE00233", 0, "")
                    Exit Sub
                End If
                'エラーがある場合、他の処理をスキップする（他にエラー情報が存在しても表示していない場合）
                If dtError.Rows.Count > 0 Then
                    ' The error window opens only when this call added errors; errors left from
                    ' earlier calls alone do not stop the import below.
                    If blnGapFlg Then
                        If IsNothing(aContentsError) = False AndAlso aContentsError.IsDisposed = False Then
                            ' An open error window is closed only on the first call; on later
                            ' calls a new window with the accumulated table opens while the
                            ' earlier one stays open.
                            If blnFirstFlg Then
                                aContentsError.Close()
                                aContentsError.Dispose()
                            End If
                        End If
                        '組み込み対象の内容フォーム
                        aContentsError = New A_ContentsError
                        aContentsError.subSetErrorDt(dtError)
                        ' Exiting here means nothing from this call is imported and blnAcoump
                        ' stays unchanged.
                        aContentsError.Show()

                        Exit Sub
                    End If
                End If

                'データテーブルにデータを設定
                subSetXmlCoump(strFilePath)
            Else
                'ファイルパス
                strFolderPath = Path.Combine(ComCConstNORREZA.P_strTempPath, strTempShai)
                'フォルダの作成
                comFileIo.funcBoolCreateFolder(strFolderPath)
                'フォルダーの中にあるファイルをクリア
                comFileIo.funcBoolRemoveAll(strFolderPath, False)

                ' 複数の場合はフォルダを作成し、ファイルを全部保存する
                Try
                    CommonCompressFiles.subUnCompressed(strFolderPath, strFilePath)
                Catch ex As Exception
                    ' If extraction fails, the temp folder is removed and nothing is imported.
                    comFileIo.funcBoolRemoveAll(strFolderPath, True)
                    'エラーメッセージを表示する
                    P_FuncMsgDisp("AE00044", 0, "")
                    Exit Sub
                End Try

                Dim strExtension As String = String.Empty
                ''文件名
                strFilesNames = Directory.GetFiles(strFolderPath).OrderBy(Function(f) f).ToArray()
                For Each strFilePathOther As String In strFilesNames
                    strExtension = Path.GetFileName(strFilePathOther)
                    '拡張子がIECかどうかを判定する
                    If String.Compare(C_IEC, Path.GetExtension(strFilePathOther), True) <> 0 Then
                        'エラーメッセージを表示する
                        P_FuncMsgDisp("AE00044", 0, "")
                        comFileIo.funcBoolRemoveAll(strFolderPath, True)
                        Exit Sub
                    End If
                Next

                'IEC以外のファイルは圧縮するのファイル群を選択のチェック（本関数エラー内容用処理）
                '初回時、カウントクリア
                If blnFirstFlg Then
                    intFileCnt = 0
                End If
                ' Every extracted file is checked before any error is shown, so the error window
                ' lists the problems of all files in the archive together.
                For Each filePath As String In strFilesNames
                    intRowsCount = dtError.Rows.Count
                    subBlnFileErrorCheck(filePath, intFileCnt, dtError)
                    intFileCnt = intFileCnt + 1
                    If dtError.Rows.Count <> intRowsCount Then
                        blnGapFlg = True
                    End If
                Next
                If dtError.Rows.Count > 0 Then
                    If blnGapFlg Then
                        If IsNothing(aContentsError) = False AndAlso aContentsError.IsDisposed = False Then
                            If blnFirstFlg Then
                                aContentsError.Close()
                                aContentsError.Dispose()
                            End If
                        End If
                        '組み込み対象の内容フォーム
                        aContentsError = New A_ContentsError
                        aContentsError.subSetErrorDt(dtError)
                        aContentsError.Show()

                        Exit Sub
                    End If
                End If

                'フォルダの中にあるのファイルを処理
                For Each xmlFlie As String In strFilesNames
                    'スキーマチェック（iniファイルを読み込んでスキーマチェックするかどうかを判断する）
                    If "0".Equals(strIniData) AndAlso Not Common.CommonXMLFileNORREZA.funcblnSchemaCheck(xmlFlie) Then
                        'ファイルはスキーマックＮＧの場合、メッセージを表示して終了する
                        P_FuncMsgDisp("AE00233", 0, "")
                        Exit Sub
                    End If
                Next
                ' 取込みデータをセット
                For Each xmlFlie As String In strFilesNames
                    'データテーブルにデータを設定
                    subSetXmlCoump(xmlFlie)
                Next
            End If

            ' 一時フォルダのファイルを全部削除する
            comFileIo.funcBoolRemoveAll(strFolderPath, True)

            ''表示したデータからDataGridViewを初期化する
            CompoundSpread_Sheet.DataSource = DetailDataSet.CompoundingDataTable
            ''ＩＤと単位は初期表示する
            '行数ループ
            For i As Integer = 0 To CompoundSpread_Sheet.RowCount - 1
                ' Unit rows get column 1 emptied, locked and shaded grey (216,216,216), so no
                ' value can be typed there.
                If strUnit.Equals(CompoundSpread_Sheet.Cells(i, 2).Value) Then
                    CompoundSpread_Sheet.Cells(i, 1).Value = String.Empty
                    CompoundSpread_Sheet.Cells(i, 1).Locked = True
                    CompoundSpread_Sheet.Cells(i, 1).BackColor = Color.FromArgb(216, 216, 216)
                Else
                    '値変換
                    Dim strNoVal As String = String.Empty
                    ' A missing cell value becomes Nothing in the string, and the check below then
                    ' stores an empty string instead.
                    strNoVal = CompoundSpread_Sheet.Cells(i, 1).Value
                    If String.IsNullOrEmpty(strNoVal) Then
                        CompoundSpread_Sheet.Cells(i, 1).Value = String.Empty
                    End If
                    ' Column 1 is unlocked and set to white for every other row, which undoes any
                    ' earlier locking if the row contents changed.
                    CompoundSpread_Sheet.Cells(i, 1).Locked = False
                    CompoundSpread_Sheet.Cells(i, 1).BackColor = Color.White
                End If
            Next

            '画面の表示
            subSpreadDisplay()

            ''ファイルを組み込む
            blnAcoump = True

        Catch ex As Exception
            ' Exceptions are not shown here; they go to the caller after the Finally block logs
            ' the end.
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subSetAddCompoud(String) end")
        End Try
    End Sub


End Class
