Imports System.IO

''' <summary>
''' 言語ファイル（Article_jpn.ini / Article_eng.ini / Article_chn.ini）による画面文言の切替
''' セクション＝フォーム名、キー＝コントロール名、値＝表示文言。
''' 現在の言語は CommonUtils.P_strLanName で全画面共通。
''' </summary>
Public Class CommonLanguageManager

    ''' <summary>
    ''' Switches on-screen text between per-language INI files. The shared language in
    ''' CommonUtils.P_strLanName picks the file, a form name or message ID picks the section, and
    ''' control, column or menu-item names are the keys. Lookups go through
    ''' CommonUtils.funcGetIniData, so repeated calls reuse its parsed cache until the file changes.
    ''' subTranslateForm walks a form's control tree recursively. funcSelectLanguage and
    ''' subSetSelectLanguage change the shared language that every later lookup uses, and the latter
    ''' also saves it.
    ''' </summary>
    Public Sub New()
    End Sub

#Region "言語ファイル"

    ''' <summary>
    ''' 現在の言語の言語ファイルのフルパス
    ''' </summary>
    Friend Shared Function funcstrGetLanguageFilePath() As String
        ' Any language value other than the English or Chinese keys, including an unset or
        ' unrecognised one, falls through to the Japanese file.
        Dim strFileName As String
        Select Case CommonUtils.P_strLanName
            Case ComCConstNORREZA.C_KEY_LAN_EN
                strFileName = ComCConstNORREZA.C_LAN_EN_FILE_NAME
            Case ComCConstNORREZA.C_KEY_LAN_CH
                strFileName = ComCConstNORREZA.C_LAN_CH_FILE_NAME
            Case Else
                strFileName = ComCConstNORREZA.C_LAN_JP_FILE_NAME
        End Select
        ' The home path already ends with a separator, added when CommonUtils reads its settings,
        ' so plain concatenation yields a valid file path.
        Return CommonUtils.P_strIecArticleHomePath & strFileName
    End Function

    ''' <summary>
    ''' 現在の言語ファイルの1セクション（無い場合は空）
    ''' </summary>
    Friend Shared Function funcGetLanguageSection(ByVal strSection As String) As Dictionary(Of String, String)
        Dim dicSection As Dictionary(Of String, String) = Nothing
        ' A missing file gives an empty dictionary rather than an error, so callers simply see no
        ' entry.
        Dim dicData = CommonUtils.funcGetIniData(funcstrGetLanguageFilePath())
        ' A found section is the dictionary held in CommonUtils' cache, returned by reference;
        ' callers here only read it. The empty fallback uses the same case-insensitive comparer,
        ' so lookups behave alike either way.
        If strSection Is Nothing OrElse Not dicData.TryGetValue(strSection, dicSection) Then
            dicSection = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        End If
        Return dicSection
    End Function

    ''' <summary>
    ''' 文言中の「vbCrLf」を改行に置き換える
    ''' </summary>
    Friend Shared Function funcstrConvLine(ByVal strValue As String) As String
        If String.IsNullOrEmpty(strValue) Then
            Return strValue
        End If
        ' Only the literal marker text held in ComCConstNORREZA.C_VB_CRLF is replaced, which lets
        ' a one-line INI value carry line breaks.
        Return strValue.Replace(ComCConstNORREZA.C_VB_CRLF, vbCrLf)
    End Function

#End Region

#Region "翻訳"

    ''' <summary>
    ''' 言語ファイルの[strSection] strKey の文言を返す。無い場合は strDefault。
    ''' </summary>
    Public Function funcstrTranslatestr(ByVal strSection As String, ByVal strKey As String, ByVal strDefault As String) As String
        Dim strValue As String = Nothing
        ' A key that is present with an empty value returns that empty text, not strDefault. Only
        ' a null key, a missing key, or a missing file or section falls back.
        If strKey IsNot Nothing AndAlso funcGetLanguageSection(strSection).TryGetValue(strKey, strValue) Then
            Return funcstrConvLine(strValue)
        End If
        Return strDefault
    End Function

    ''' <summary>
    ''' フォームの各コントロール（メニュー項目、グリッド列ヘッダー含む）の文言を
    ''' 言語ファイルの[フォーム名]セクションから設定する。キーが無い項目はそのまま。
    ''' </summary>
    Public Sub subTranslateForm(ByVal frm As Form)
        If frm Is Nothing Then
            Return
        End If
        ' The section name is the form's Name, so renaming a form detaches it from its
        ' translations.
        Dim dicSection As Dictionary(Of String, String) = funcGetLanguageSection(frm.Name)
        ' With no section, nothing is walked and every text keeps its designer value.
        If dicSection.Count = 0 Then
            Return
        End If
        ' Only child controls are visited; the form's own Text is not looked up here.
        For Each ctrl As Control In frm.Controls
            subTranslateControl(ctrl, dicSection)
        Next
        If frm.ContextMenuStrip IsNot Nothing Then
            subTranslateItems(frm.ContextMenuStrip.Items, dicSection)
        End If
    End Sub

    ''' <summary>
    ''' Controls, grid columns and menu items of one form share a single key space in the section,
    ''' so one name used for two of them gets the same text.
    ''' </summary>
    Private Sub subTranslateControl(ByVal ctrl As Control, ByVal dicSection As Dictionary(Of String, String))
        Dim strValue As String = Nothing
        If Not String.IsNullOrEmpty(ctrl.Name) AndAlso dicSection.TryGetValue(ctrl.Name, strValue) Then
            ctrl.Text = funcstrConvLine(strValue)
        End If

        ' ToolStrip items are not in Controls, so they need their own walk; MenuStrip and
        ' StatusStrip derive from ToolStrip and are covered too.
        If TypeOf ctrl Is ToolStrip Then
            subTranslateItems(DirectCast(ctrl, ToolStrip).Items, dicSection)
        End If

        ' Header texts are keyed by each column's Name, independent of the grid control's own
        ' name.
        If TypeOf ctrl Is DataGridView Then
            For Each col As DataGridViewColumn In DirectCast(ctrl, DataGridView).Columns
                If Not String.IsNullOrEmpty(col.Name) AndAlso dicSection.TryGetValue(col.Name, strValue) Then
                    col.HeaderText = funcstrConvLine(strValue)
                End If
            Next
        End If

        If ctrl.ContextMenuStrip IsNot Nothing Then
            subTranslateItems(ctrl.ContextMenuStrip.Items, dicSection)
        End If

        ' Recursion reaches controls nested in panels, group boxes and split containers at any
        ' depth.
        For Each ctrlChild As Control In ctrl.Controls
            subTranslateControl(ctrlChild, dicSection)
        Next
    End Sub

    Private Sub subTranslateItems(ByVal items As ToolStripItemCollection, ByVal dicSection As Dictionary(Of String, String))
        Dim strValue As String = Nothing
        For Each item As ToolStripItem In items
            If Not String.IsNullOrEmpty(item.Name) AndAlso dicSection.TryGetValue(item.Name, strValue) Then
                item.Text = funcstrConvLine(strValue)
            End If
            ' Descends into drop-down sub-items so every nested menu level is translated.
            If TypeOf item Is ToolStripDropDownItem Then
                subTranslateItems(DirectCast(item, ToolStripDropDownItem).DropDownItems, dicSection)
            End If
        Next
    End Sub

#End Region

#Region "言語選択"

    ''' <summary>
    ''' 表示言語を選択する（"Japanese" / "English" / "Chinese"）。
    ''' 言語ファイルが存在する場合 True。
    ''' </summary>
    Public Function funcSelectLanguage(ByVal strLanName As String) As Boolean
        ' Any other name leaves the current language unchanged, and the result then reports on
        ' that unchanged language's file.
        Select Case strLanName
            Case ComCConstNORREZA.C_KEY_LAN_JP, ComCConstNORREZA.C_KEY_LAN_EN, ComCConstNORREZA.C_KEY_LAN_CH
                CommonUtils.P_strLanName = strLanName
        End Select
        ' Only the file's existence is checked, and the choice is not written to the INI, unlike
        ' subSetSelectLanguage.
        Return File.Exists(funcstrGetLanguageFilePath())
    End Function

    ''' <summary>
    ''' 表示言語を設定する（"JP" / "US" / "CN"）。
    ''' 次回起動時も同じ言語になるよう Article.INI [LangInfo] LangChice に保存する。
    ''' </summary>
    Public Sub subSetSelectLanguage(ByVal strLanCode As String)
        Dim strLanName As String
        Select Case strLanCode
            Case ComCConstNORREZA.C_LAN_JP
                strLanName = ComCConstNORREZA.C_KEY_LAN_JP
            Case ComCConstNORREZA.C_LAN_EN
                strLanName = ComCConstNORREZA.C_KEY_LAN_EN
            Case ComCConstNORREZA.C_LAN_CH
                strLanName = ComCConstNORREZA.C_KEY_LAN_CH
            ' An unknown code returns without changing the language or touching the INI.
            Case Else
                Return
        End Select
        CommonUtils.P_strLanName = strLanName
        ' The write's result is not checked. On success the writer drops its cached copy, so the
        ' next read sees the new language.
        CommonUtils.P_FunclngWriterIni(ComCConstNORREZA.C_SEC_LANGEFILE, ComCConstNORREZA.C_KEY_LAN_NAME,
                                       Path.Combine(AppDomain.CurrentDomain.BaseDirectory, ComCConstNORREZA.C_IEC_INIFILE), strLanName)
    End Sub

#End Region

End Class
