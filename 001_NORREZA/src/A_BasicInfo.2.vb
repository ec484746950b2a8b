' Loads the main form and switches its display language. At load it reads a date from a web source
' and ends the process if that lookup fails, if the date is past a fixed cutoff (unless
' P_strTiming equals C_TIMING), or if the year looks invalid. It also translates and sizes the
' form, creates a per-process temp folder and deletes stale ones. The two menu handlers repeat the
' translation part of that sequence for Japanese or English and redraw the body with
' subGetIra(False). Both rely on the language manager and the two info objects that subLoading
' creates, so they need it to have run first.
Option Strict Off
Imports Common.CommonUtils
Imports Common.CommonLog
Imports Common.ComCConstNORREZA
Imports Common.CommonLanguageManager
Imports Common.CommonDataSet
Imports Common
Imports System.Globalization
Imports System.IO

Partial Public Class A_BasicInfo
    Inherits System.Windows.Forms.Form

    '******************************************************************************
    '* 機能               A_BasicInfo・メニュー関連
    '* 認識番号           ART
    '*      Ver.         内容
    '*      1.00   ART新規作成
    '*      1.01   20170619
    '******************************************************************************

#Region "略コードSub"

#Region "ロード処理"
    '******************************************************************************
    '* 機能     Loadのsub
    '******************************************************************************
    Private Sub subLoading()

        ' Any failure not handled inside is logged, kept in errorContent and shown as AE00198, and
        ' the remaining load steps are skipped.
        Try
            Loggers.Out().Info("subLoading() start")

            'INS START '17/08/15

            'ウォーターマックス設定
            Call SendMessage(txt_P_CreationDate.Handle, EM_SETCUEBANNER, CType(IntPtr.Zero, IntPtr), System.Text.Encoding.Unicode.GetBytes("<yyyy-mm-dd>"))
            ' EM_SETCUEBANNER gives each date box placeholder text that shows only while the box
            ' is empty.
            Call SendMessage(txt_ApprovalDate.Handle, EM_SETCUEBANNER, CType(IntPtr.Zero, IntPtr), System.Text.Encoding.Unicode.GetBytes("<yyyy-mm-dd>"))
            Call SendMessage(txt_RequestDate.Handle, EM_SETCUEBANNER, CType(IntPtr.Zero, IntPtr), System.Text.Encoding.Unicode.GetBytes("<yyyy-mm-dd>"))
            Call SendMessage(txt_ReplyDeadLine.Handle, EM_SETCUEBANNER, CType(IntPtr.Zero, IntPtr), System.Text.Encoding.Unicode.GetBytes("<yyyy-mm-dd>"))

            'INS END '17/08/15
            Mem_Bar.Renderer = New CustomMenuStrip(Color.FromArgb(7, 73, 149))

            ' Created before any translation call; the menu handlers reuse this same instance.
            language = New CommonLanguageManager
            Dim dtmOracle As Date = Now.Date
            Try
                ' If the lookup throws, the fallback value is never used, because the Catch ends
                ' the process.
                dtmOracle = funcdtmGetDateTime(P_strWebSite)
            Catch ex As Exception
                Dim MsgbtnSetting As Integer
                Dim MsgSetTitle As String = String.Empty

                MsgbtnSetting = MsgBoxStyle.Critical
                'MsgBox:インターネットに接続できない為、ツールを終了します
                MsgBox("インターネットに接続できない為、ツールを終了します。", MsgbtnSetting, "エラー")

                'Kill yourself
                Dim id As Integer = Process.GetCurrentProcess.Id
                ' Kill ends the process at once, so nothing after it runs, including the Finally
                ' log.
                Process.GetProcessById(id).Kill()
            End Try

            ' After the cutoff date the tool exits unless the timing value matches C_TIMING.
            If dtmOracle.CompareTo(#3/1/2020#) > 0 Then

                If Not C_TIMING.Equals(P_strTiming) Then
                    'MsgBox:使用期限が過ぎているためツールを終了します。
                    Dim MsgbtnSetting As Integer
                    Dim MsgSetTitle As String = String.Empty

                    MsgbtnSetting = MsgBoxStyle.Critical
                    MsgSetTitle = language.funcstrTranslatestr("MESSAGE", "ERROR", "")
                    MsgBox("使用期限が過ぎているためツールを終了します。", MsgbtnSetting, "エラー")
                    'Kill yourself
                    Dim id As Integer = Process.GetCurrentProcess.Id
                    Process.GetProcessById(id).Kill()
                End If
            End If

            'フォーム項目日本語
            language.subTranslateForm(Me)

            'バージョン取得 
            strVer = funcStrGetVer()
            ' This version string goes to the constructors of both info objects. It must be set
            ' before they are created.
            strHardCodingVer = "chemSHERPA-A1.07.00"

            aPublishAuthorizerInfo = New A_PublishAuthorizerInfo(strHardCodingVer)
            aClientInfo = New A_ClientInfo(strHardCodingVer)

            ' Each info object gets its language before the form-wide font pass on the next steps.
            aPublishAuthorizerInfo.subSetLanguage()
            aClientInfo.subSetLanguage()

            subSetOthersLan()

            '共通：初期フォントセット
            P_SubSetControlFont(Me)

            '本体
            subGetIra(True)

            ' The XMLValidationChk value from Article.INI in the home path is read into
            ' strIniData.
            Dim strPath = P_strIecArticleHomePath & "Article.INI"
            '起動フォルダにあるIniを読み込む
            P_FuncIniGetIniValue("XMLValidationChk", "XMLValidationChk", strPath, strIniData)

            'フラグ初期化
            Dim strPro As String = System.Diagnostics.Process.GetCurrentProcess.Id
            ' For example, process id 1234 gives a folder named C_TEMP & "1234" & today's date
            ' text, under HomePath\C_TEMP. Two instances started on the same day therefore get
            ' separate folders.
            P_strTempPath = Path.Combine(P_strIecArticleHomePath, C_TEMP, C_TEMP & strPro & Now.Date.ToString(C_FORMART_DATE))

            'フォルダの作成
            comFileIo.funcBoolCreateFolder(P_strTempPath)

            ' This is the cutoff for stale temp folders: the date seven days ago, in the same
            ' format used in folder names.
            Dim day As String = DateAdd("d", -7, Now).ToString(C_FORMART_DATE)
            For Each strDirPath In Directory.GetDirectories(Path.Combine(P_strIecArticleHomePath, C_TEMP))
                Dim strDirectoryName = Path.GetFileName(strDirPath)
                ' The last eight characters of the name are taken as its date stamp and compared
                ' as text with the cutoff. A matching name shorter than eight characters throws
                ' and goes to the outer Catch.
                If strDirectoryName.Contains(C_TEMP) AndAlso strDirectoryName.Substring(strDirectoryName.Length - 8, 8).CompareTo(day) < 0 Then
                    comFileIo.funcBoolRemoveAll(strDirPath, True)
                End If
            Next

            ' The size comes from shared values, and Top is set to 0 below, before the minimum
            ' size is applied.
            Me.Height = P_intHeigth
            Me.Width = P_intWidth

            'スプレッドクリア
            subSpreadDisplay()

            subClear()

            'フォームの開閉ボタンをDisplayする
            subDataGridView(5)

            ' -- S Add 2011/12/15 障害報告書No.9
            P_SubEnable(Me)
            Me.Top = 0 ' 20960 add 
            ' -- E Add 2011/12/15 障害報告書No.9

            'MinimumSize: Size(1024, 726)
            Me.MinimumSize = New Size(1024, 726)

            ' The form is shown before the later checks, so their messages appear over a visible
            ' form.
            Call Me.Show()

            ' A second, earlier fixed date only shows warning AW00022; the tool keeps running.
            If dtmOracle.CompareTo(#9/1/2019#) > 0 Then
                P_FuncMsgDisp("AW00022", 0, "")
            End If

            'システムフォーマットをログに記録する
            Loggers.Out().Info("起動システム日付フォーマット：" & (CultureInfo.CurrentUICulture.DateTimeFormat.ShortDatePattern))

            ' The year is formatted with the current culture's calendar, so a calendar that counts
            ' small year numbers falls below C_AD_YEAR.
            Dim StrDtmOraYear As String = dtmOracle.ToString("yyyy")
            Dim StrDtmNowYear As String = Now.ToString("yyyy")
            Dim IsFlg As Boolean = False

            Try
                ' Or does not short-circuit, so CInt always runs. Text that is not a number throws
                ' and is caught below, which also sets the flag.
                If StrDtmOraYear.Length <> 4 Or StrDtmNowYear.Length <> 4 Or CInt(StrDtmOraYear) < C_AD_YEAR Or CInt(StrDtmNowYear) < C_AD_YEAR Then
                    IsFlg = True
                End If
            Catch ex As Exception
                Loggers.Out().Error(ex.ToString)
                IsFlg = True
            End Try

            If IsFlg Then
                'AE00258 yyyy年以降のPCシステム日付を設定してください。
                P_FuncMsgDisp("AE00258", 0, "")
                Dim id1 As Integer = Process.GetCurrentProcess.Id
                Process.GetProcessById(id1).Kill()
            End If


            Dim path1 As String = Directory.GetCurrentDirectory()
            Loggers.Out().Info(path1)
            Loggers.Out().Info(path1.Length)
            ' A working folder path over 150 characters only gives warning AW00028; loading goes
            ' on.
            If path1.Length > 150 Then
                '作業フォルダ名が長すぎるため、あらかじめスリム化してください。
                P_FuncMsgDisp("AW00028", 0, "")
            End If
        Catch ex As Exception
            Loggers.Out().Error(ex.ToString)
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally

            Loggers.Out().Info("subLoading() end")
        End Try

    End Sub
#End Region

#Region "メニューバー内の文言によって言語を変更'"
    '******************************************************************************
    '* 機能     Japanese(日本語)をクリックすることで言語を日本語に変更する
    '******************************************************************************
    Private Sub subMemDispJpnClick(sender As System.Object, e As System.EventArgs) Handles mem_DispJpn.Click
        Try
            Loggers.Out().Info("subMemDispJpnClick(Object, EventArgs) start")
            ' The form stays disabled while the language changes and is enabled again in Finally,
            ' even after an error.
            P_SubDisable(Me)

            ' The language is chosen, its code set, and the form translated, in that order. The
            ' rest follows the same steps as subLoading.
            language.funcSelectLanguage("Japanese")
            language.subSetSelectLanguage("JP")
            language.subTranslateForm(Me)

            aPublishAuthorizerInfo.subSetLanguage()
            aClientInfo.subSetLanguage()

            subSetOthersLan()

            P_SubSetControlFont(Me)

            ' The first item of the combo cell type already on column 9 is retranslated in place.
            CType(Me.BasicSpread_Sheet.Columns(9).CellType, FarPoint.Win.Spread.CellType.ComboBoxCellType).Items(0) = language.funcstrTranslatestr(Me.Name, "lbl_Com_Entries", "")

            '本体
            subGetIra(False)

        Catch ex As Exception

            Loggers.Out().Error(ex.ToString)
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")

        Finally
            P_SubEnable(Me)
            Loggers.Out().Info("subMemDispJpnClick(Object, EventArgs) end")
        End Try

    End Sub

    '******************************************************************************
    '* 機能     English(英語)をクリックすることで言語を英語に変更する
    '******************************************************************************
    Private Sub subMemDispEngClick(sender As System.Object, e As System.EventArgs) Handles mem_DispEng.Click
        Try
            Loggers.Out().Info("subMemDispEngClick(Object, EventArgs) start")
            P_SubDisable(Me)

            language.funcSelectLanguage("English")
            language.subSetSelectLanguage("US")
            language.subTranslateForm(Me)

            aPublishAuthorizerInfo.subSetLanguage()
            aClientInfo.subSetLanguage()

            subSetOthersLan()

            P_SubSetControlFont(Me)

            ' Here the shared combo cell type is retranslated and then assigned to column 9 again,
            ' with centered alignment.
            comboCellTypeReportingUnit.Items(0) = language.funcstrTranslatestr(Me.Name, "lbl_Com_Entries", "")
            Me.BasicSpread_Sheet.Columns(9).CellType = comboCellTypeReportingUnit
            Me.BasicSpread_Sheet.Columns(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

            '本体
            subGetIra(False)

        Catch ex As Exception

            Loggers.Out().Error(ex.ToString)
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")

        Finally
            P_SubEnable(Me)
            Loggers.Out().Info("subMemDispEngClick(Object, EventArgs) end")
        End Try

    End Sub
#End Region

#End Region

End Class
