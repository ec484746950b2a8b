Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Data.SQLite

''' <summary>
''' 共通処理（設定値、INIファイル、メッセージ、入力チェック、画面共通処理、バージョン）
''' 設定値は最初の使用時に Article.INI（プログラムフォルダ）から読み込む。
''' </summary>
Public NotInheritable Class CommonUtils

#Region "列挙"

    ''' <summary>
    ''' メッセージボタン（値は MessageBoxButtons と同じ）
    ''' </summary>
    Public Enum eFncButton As Integer
        ''' <summary>
        ''' Holds program-wide settings and helpers. A shared constructor reads the settings INI
        ''' from the program folder into public shared fields the first time the class is touched;
        ''' the rest of the program then reads and writes those fields (paths, language, regulation
        ''' IDs, window size). All INI access goes through one parser whose results are cached per
        ''' file, and the writer invalidates that cache. Message texts come from the language file's
        ''' MESSAGE section and are either shown in a box or added to an error table. The remaining
        ''' members are stateless checks, key filters, form helpers, file-name builders,
        ''' version-string helpers and one SQLite query.
        ''' </summary>
        YesNo = 4
    End Enum

    ''' <summary>
    ''' メッセージボタン（値は MessageBoxButtons と同じ）
    ''' </summary>
    Public Enum enmFuncMsgButt As Integer
        ''' <summary>
        ''' Same value as eFncButton.YesNo; either can be passed as intBtn to get a Yes/No box.
        ''' </summary>
        YesNo = 4
    End Enum

#End Region

#Region "定数"

    ''' <summary>
    ''' LR06（SVHC）の用途コード：組成変換の対象外
    ''' </summary>
    Public Const SVHCLR06 As String = "K01"

    ''' <summary>
    ''' M_AREA_INFO.CONVERT_FLAG の「変換対象外あり」の値
    ''' </summary>
    Public Const strConvertFlg As String = "1"

    ''' <summary>
    ''' 小数点記号（現在のカルチャ）
    ''' </summary>
    Public Shared ReadOnly SYS_DECIMAL_SEPARATOR As String = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator

    ''' <summary>
    ''' 設定キー：画面の高さ・幅・スプレッドのフォントサイズ（[Control]セクション）
    ''' </summary>
    Private Const C_KEY_HEIGHT As String = "Height"
    Private Const C_KEY_WIDTH As String = "Width"
    Private Const C_KEY_FONT_SIZE As String = "FontSize"

    ''' <summary>
    ''' Defaults kept when the [Control] keys are missing, not numeric, or not above zero.
    ''' </summary>
    Private Const C_DEFAULT_HEIGHT As Integer = 634
    Private Const C_DEFAULT_WIDTH As Integer = 1024
    Private Const C_DEFAULT_FONT_SIZE As Single = 9.75!

#End Region

#Region "共有変数"

    ''' <summary>エラー内容（メッセージ表示時に詳細として表示）</summary>
    Public Shared errorContent As Exception

    ''' <summary>ホームフォルダ（末尾に区切り文字）</summary>
    Public Shared P_strIecArticleHomePath As String = String.Empty
    ''' <summary>データフォルダ（末尾に区切り文字）</summary>
    Public Shared P_strDataPath As String = String.Empty
    ''' <summary>DBファイル名</summary>
    Public Shared P_strDbName As String = String.Empty
    ''' <summary>表示言語（Japanese / English / Chinese）</summary>
    Public Shared P_strLanName As String = ComCConstNORREZA.C_KEY_LAN_JP
    ''' <summary>機能ID（ファイル名の先頭）</summary>
    Public Shared P_strFunctionIdNORREZA01 As String = String.Empty
    ''' <summary>日付取得先URL</summary>
    Public Shared P_strWebSite As String = String.Empty
    ''' <summary>使用期限の設定値</summary>
    Public Shared P_strTiming As String = String.Empty

    ''' <summary>法規制種別ID（LR01～LR07、IC01、IC02）</summary>
    Public Shared P_strRegulation_Type_01 As String = String.Empty
    Public Shared P_strRegulation_Type_02 As String = String.Empty
    Public Shared P_strRegulation_Type_03 As String = String.Empty
    Public Shared P_strRegulation_Type_04 As String = String.Empty
    Public Shared P_strRegulation_Type_05 As String = String.Empty
    Public Shared P_strRegulation_Type_06 As String = String.Empty
    Public Shared P_strRegulation_Type_07 As String = String.Empty
    Public Shared P_strRegulation_Type_08 As String = String.Empty
    Public Shared P_strRegulation_Type_09 As String = String.Empty

    ''' <summary>バージョン（M_VERSION）</summary>
    Public Shared P_strConsolidatedVersion As String = String.Empty
    Public Shared P_strAreaVersion As String = String.Empty
    Public Shared P_strSubStanceCurVersion As String = String.Empty
    Public Shared P_strSubStanceMaxVersion As String = String.Empty
    Public Shared P_IECSubStanceListCurVersion As String = String.Empty
    Public Shared P_IECSubStanceListMaxVersion As String = String.Empty
    Public Shared P_MIECRelationCurVersion As String = String.Empty
    Public Shared P_MIECRelationMaxVersion As String = String.Empty
    Public Shared P_MaterialMaxVersion As String = String.Empty

    ''' <summary>画面が最大化されていたか</summary>
    Public Shared P_boolFlg As Boolean = False
    ''' <summary>「今後表示しない」</summary>
    Public Shared P_boolNoDispMsgFlg As Boolean = False
    Public Shared P_blnConvMaxFlg As Boolean = False
    Public Shared P_blnAmountMaxFlg As Boolean = False
    Public Shared P_blnNotExistIDFlg As Boolean = False
    Public Shared P_blnSubUpdateFlg As Boolean = False

    ''' <summary>画面サイズ（最大化でない時のサイズ）</summary>
    Public Shared P_intHeigth As Integer = C_DEFAULT_HEIGHT
    Public Shared P_intWidth As Integer = C_DEFAULT_WIDTH
    ''' <summary>スプレッドのフォントサイズ</summary>
    Public Shared P_sinFont As Single = C_DEFAULT_FONT_SIZE

    ''' <summary>組成変換の対象外CAS番号リスト</summary>
    Public Shared convertExcludedList As New List(Of String)

    ''' <summary>エラー項目の背景色</summary>
    Private Shared ReadOnly C_ERROR_COLOR As Color = Color.Yellow

    ''' <summary>
    ''' Guards both the cache and INI rewrites, so within this process a read never sees a
    ''' half-written parse and two writes to one file cannot interleave.
    ''' </summary>
    Private Shared ReadOnly objIniLock As New Object
    ''' <summary>
    ''' Keyed by full path with an ordinal comparer, so one file reached through differently cased
    ''' paths is parsed and cached separately.
    ''' </summary>
    Private Shared ReadOnly dicIniCache As New Dictionary(Of String, IniCacheEntry)(StringComparer.Ordinal)

    ''' <summary>
    ''' One parsed file plus the UTC write time and length at which it was read; a change in either
    ''' forces a re-parse.
    ''' </summary>
    Private Class IniCacheEntry
        Public dtmWrite As DateTime
        Public lngLength As Long
        Public dicData As Dictionary(Of String, Dictionary(Of String, String))
    End Class

#End Region

#Region "設定読込"

    ''' <summary>
    ''' Private so the class is only used through its shared members.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Article.INI（プログラムフォルダ）から設定を読み込む。キーが無い場合は初期値のまま。
    ''' </summary>
    Shared Sub New()
        ' Failures are logged and swallowed so type initialisation does not throw, and settings
        ' not yet read keep their field initialisers. Those initialisers, including objIniLock and
        ' dicIniCache, run before this body, and the INI reads below depend on that.
        Try
            Dim strBaseDir As String = funcstrAddSeparator(AppDomain.CurrentDomain.BaseDirectory)
            Dim strIni As String = Path.Combine(strBaseDir, ComCConstNORREZA.C_IEC_INIFILE)

            'ホーム（空ならプログラムフォルダ）
            Dim strHome As String = funcstrNormPath(funcstrGetIniString(ComCConstNORREZA.C_SEC_PATH, ComCConstNORREZA.C_KEY_ARTICLE_HOME, strIni, String.Empty))
            ' An empty value means the program folder. A relative value is resolved against the
            ' program folder, and a rooted one replaces it, because Path.Combine returns the
            ' second path when it is rooted. Example: "Home" gives the program folder plus "Home"
            ' and a separator.
            If String.IsNullOrEmpty(strHome) Then
                strHome = strBaseDir
            Else
                strHome = Path.Combine(strBaseDir, strHome)
            End If
            P_strIecArticleHomePath = funcstrAddSeparator(strHome)

            'データフォルダ（ホームからの相対）
            Dim strData As String = funcstrNormPath(funcstrGetIniString(ComCConstNORREZA.C_SEC_PATH, ComCConstNORREZA.C_KEY_DATA_PATH, strIni, String.Empty))
            ' The data folder is resolved against the home folder; an empty value makes it the
            ' home folder itself.
            P_strDataPath = funcstrAddSeparator(Path.Combine(P_strIecArticleHomePath, strData))

            ' Later joined straight onto P_strDataPath by funcgetConvertExcludedList, so it must
            ' be a bare file name.
            P_strDbName = funcstrGetIniString(ComCConstNORREZA.C_SEC_DBCONF, ComCConstNORREZA.C_KEY_DB_NAME, strIni, String.Empty)

            Dim strLan As String = funcstrGetIniString(ComCConstNORREZA.C_SEC_LANGEFILE, ComCConstNORREZA.C_KEY_LAN_NAME, strIni, String.Empty)
            ' A missing or empty value keeps the Japanese default. A non-empty value is taken as
            ' is, even when it matches no language key, and the language manager then uses the
            ' Japanese file.
            If Not String.IsNullOrEmpty(strLan) Then
                P_strLanName = strLan
            End If

            P_strFunctionIdNORREZA01 = funcstrGetIniString(ComCConstNORREZA.C_SEC_FUNCTION_ID, ComCConstNORREZA.C_KEY_FUNCTION_ID_NORREZA01, strIni, String.Empty)

            P_strRegulation_Type_01 = funcstrGetIniString(ComCConstNORREZA.C_SEC_REGULATION_TYPE_01, ComCConstNORREZA.C_KEY_REGULATION_TYPE_01, strIni, String.Empty)
            P_strRegulation_Type_02 = funcstrGetIniString(ComCConstNORREZA.C_SEC_REGULATION_TYPE_02, ComCConstNORREZA.C_KEY_REGULATION_TYPE_02, strIni, String.Empty)
            P_strRegulation_Type_03 = funcstrGetIniString(ComCConstNORREZA.C_SEC_REGULATION_TYPE_03, ComCConstNORREZA.C_KEY_REGULATION_TYPE_03, strIni, String.Empty)
            P_strRegulation_Type_04 = funcstrGetIniString(ComCConstNORREZA.C_SEC_REGULATION_TYPE_04, ComCConstNORREZA.C_KEY_REGULATION_TYPE_04, strIni, String.Empty)
            P_strRegulation_Type_05 = funcstrGetIniString(ComCConstNORREZA.C_SEC_REGULATION_TYPE_05, ComCConstNORREZA.C_KEY_REGULATION_TYPE_05, strIni, String.Empty)
            P_strRegulation_Type_06 = funcstrGetIniString(ComCConstNORREZA.C_SEC_REGULATION_TYPE_06, ComCConstNORREZA.C_KEY_REGULATION_TYPE_06, strIni, String.Empty)
            P_strRegulation_Type_07 = funcstrGetIniString(ComCConstNORREZA.C_SEC_REGULATION_TYPE_07, ComCConstNORREZA.C_KEY_REGULATION_TYPE_07, strIni, String.Empty)
            P_strRegulation_Type_08 = funcstrGetIniString(ComCConstNORREZA.C_SEC_REGULATION_TYPE_08, ComCConstNORREZA.C_KEY_REGULATION_TYPE_08, strIni, String.Empty)
            P_strRegulation_Type_09 = funcstrGetIniString(ComCConstNORREZA.C_SEC_REGULATION_TYPE_09, ComCConstNORREZA.C_KEY_REGULATION_TYPE_09, strIni, String.Empty)

            P_strWebSite = funcstrGetIniString(ComCConstNORREZA.C_SEC_WEBSITE, ComCConstNORREZA.C_KEY_WEBSITE, strIni, String.Empty)
            P_strTiming = funcstrGetIniString(ComCConstNORREZA.C_SEC_TIMING, ComCConstNORREZA.C_KEY_TIMING, strIni, String.Empty)

            '画面サイズ・フォントサイズ
            Dim intValue As Integer
            ' Values must parse as integers above zero; "0", "-5" or "abc" keep the defaults.
            If Integer.TryParse(funcstrGetIniString(ComCConstNORREZA.C_SEC_CTRL, C_KEY_HEIGHT, strIni, String.Empty), intValue) AndAlso intValue > 0 Then
                P_intHeigth = intValue
            End If
            If Integer.TryParse(funcstrGetIniString(ComCConstNORREZA.C_SEC_CTRL, C_KEY_WIDTH, strIni, String.Empty), intValue) AndAlso intValue > 0 Then
                P_intWidth = intValue
            End If
            Dim sinValue As Single
            ' Parsed with the invariant culture, so "10.5" reads as ten and a half on every
            ' machine. A comma-decimal value such as "10,5" is rejected rather than misread.
            If Single.TryParse(funcstrGetIniString(ComCConstNORREZA.C_SEC_CTRL, C_KEY_FONT_SIZE, strIni, String.Empty),
                               NumberStyles.Float, CultureInfo.InvariantCulture, sinValue) AndAlso sinValue > 0 Then
                P_sinFont = sinValue
            End If
        Catch ex As Exception
            ' Logged through CommonLog, which does not read these settings, so logging works even
            ' when this constructor fails.
            CommonLog.Loggers.Out().Error(ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' パスの区切り文字（\ と /）を実行環境の区切り文字にそろえる
    ''' </summary>
    Private Shared Function funcstrNormPath(ByVal strPath As String) As String
        ' Nothing and empty both become empty, so callers can treat the result as a plain string.
        If String.IsNullOrEmpty(strPath) Then
            Return String.Empty
        End If
        ' Lets INI paths written with either slash work on the running platform.
        Return strPath.Replace("\"c, Path.DirectorySeparatorChar).Replace("/"c, Path.DirectorySeparatorChar)
    End Function

    ''' <summary>
    ''' Appends the platform separator unless it is already there. Null or empty passes through
    ''' unchanged, so an empty path never becomes a lone separator.
    ''' </summary>
    Private Shared Function funcstrAddSeparator(ByVal strPath As String) As String
        If String.IsNullOrEmpty(strPath) Then
            Return strPath
        End If
        If Not strPath.EndsWith(Path.DirectorySeparatorChar.ToString()) Then
            Return strPath & Path.DirectorySeparatorChar
        End If
        Return strPath
    End Function

#End Region

#Region "INIファイル"

    ''' <summary>
    ''' INIファイルの読込（UTF-8）。セクション・キーは大文字小文字を区別しない。
    ''' 読込結果はファイルの更新日時・サイズが変わるまで保持する。
    ''' </summary>
    Friend Shared Function funcGetIniData(ByVal strIniPath As String) As Dictionary(Of String, Dictionary(Of String, String))
        Dim dicData As New Dictionary(Of String, Dictionary(Of String, String))(StringComparer.OrdinalIgnoreCase)
        ' A missing or empty path gets a fresh empty dictionary that is not cached.
        If String.IsNullOrEmpty(strIniPath) OrElse Not File.Exists(strIniPath) Then
            Return dicData
        End If

        ' Normalising to the full path makes relative and absolute spellings of one file share a
        ' cache entry.
        Dim strFullPath As String = Path.GetFullPath(strIniPath)
        Dim fiIni As New FileInfo(strFullPath)
        SyncLock objIniLock
            Dim entry As IniCacheEntry = Nothing
            ' A hit requires both the UTC write time and the size to match; otherwise the file is
            ' re-read and the entry replaced. The cached dictionary itself is returned, so callers
            ' must not modify it.
            If dicIniCache.TryGetValue(strFullPath, entry) AndAlso entry.dtmWrite = fiIni.LastWriteTimeUtc AndAlso entry.lngLength = fiIni.Length Then
                Return entry.dicData
            End If

            Dim dicSection As Dictionary(Of String, String) = Nothing
            ' Passing True lets a byte-order mark at the start of the file override the UTF-8
            ' default.
            Using sr As New StreamReader(strFullPath, Encoding.UTF8, True)
                Dim strLine As String = sr.ReadLine()
                While strLine IsNot Nothing
                    strLine = strLine.Trim()
                    ' Only lines that start with ";" are comments; a ";" later in a line stays
                    ' part of the value.
                    If strLine.Length = 0 OrElse strLine.StartsWith(";") Then
                        'コメント・空行
                    ElseIf strLine.StartsWith("[") AndAlso strLine.EndsWith("]") Then
                        ' A repeated section header reopens the existing dictionary, so duplicate
                        ' sections merge.
                        Dim strSection As String = strLine.Substring(1, strLine.Length - 2).Trim()
                        If Not dicData.TryGetValue(strSection, dicSection) Then
                            dicSection = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                            dicData.Add(strSection, dicSection)
                        End If
                    ElseIf dicSection IsNot Nothing AndAlso strLine.IndexOf("="c) > 0 Then
                        ' Only lines after a section header with "=" past position 0 are kept, so
                        ' "=value" and key lines before any header are ignored. The split is at
                        ' the first "=", so values may contain "=": " Name = a=b " gives key
                        ' "Name" and value "a=b".
                        Dim intPos As Integer = strLine.IndexOf("="c)
                        Dim strKey As String = strLine.Substring(0, intPos).Trim()
                        Dim strValue As String = strLine.Substring(intPos + 1).Trim()
                        '前後の引用符は外す
                        If strValue.Length >= 2 AndAlso
                           ((strValue.StartsWith("""") AndAlso strValue.EndsWith("""")) OrElse
                            (strValue.StartsWith("'") AndAlso strValue.EndsWith("'"))) Then
                            ' Strips one matching pair only: a value wrapped in double quotes,
                            ' like "abc", becomes abc. A lone quote character, or a double quote
                            ' paired with a single quote, is kept as is.
                            strValue = strValue.Substring(1, strValue.Length - 2)
                        End If
                        '同じキーは最初の値
                        If Not dicSection.ContainsKey(strKey) Then
                            dicSection.Add(strKey, strValue)
                        End If
                    End If
                    strLine = sr.ReadLine()
                End While
            End Using

            entry = New IniCacheEntry With {.dtmWrite = fiIni.LastWriteTimeUtc, .lngLength = fiIni.Length, .dicData = dicData}
            dicIniCache(strFullPath) = entry
        End SyncLock
        Return dicData
    End Function

    ''' <summary>
    ''' INIファイルの値を返す。無い場合は strDefault。
    ''' </summary>
    Friend Shared Function funcstrGetIniString(ByVal strSection As String, ByVal strKey As String, ByVal strIniPath As String, ByVal strDefault As String) As String
        Dim dicSection As Dictionary(Of String, String) = Nothing
        Dim strValue As String = Nothing
        ' A null section or key returns strDefault without reading the file; other lookups are
        ' case-insensitive through funcGetIniData.
        If strSection IsNot Nothing AndAlso strKey IsNot Nothing AndAlso
           funcGetIniData(strIniPath).TryGetValue(strSection, dicSection) AndAlso
           dicSection.TryGetValue(strKey, strValue) Then
            Return strValue
        End If
        Return strDefault
    End Function

    ''' <summary>
    ''' INIファイルの値を取得する（GetPrivateProfileString 相当）。
    ''' 無い場合は空文字。戻り値は取得した文字数。
    ''' </summary>
    Public Shared Function P_FuncIniGetIniValue(ByVal strSection As String, ByVal strKey As String, ByVal strIniPath As String, ByRef strValue As String) As Long
        Try
            ' Any exception from reading is logged and yields an empty value instead of
            ' propagating.
            strValue = funcstrGetIniString(strSection, strKey, strIniPath, String.Empty)
        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString())
            strValue = String.Empty
        End Try
        ' The return is the value's length, so a missing key and an empty value both give 0.
        Return strValue.Length
    End Function

    ''' <summary>
    ''' INIファイルに値を書き込む（WritePrivateProfileString 相当、UTF-8）。
    ''' ファイル・セクション・キーが無ければ追加する。成功時 1、失敗時 0。
    ''' </summary>
    Public Shared Function P_FunclngWriterIni(ByVal strSection As String, ByVal strKey As String, ByVal strIniPath As String, ByVal strValue As String) As Long
        Try
            ' Returns 0 without touching the file when the section, key or path is empty. A null
            ' value is written as an empty one, giving "key=".
            If String.IsNullOrEmpty(strSection) OrElse String.IsNullOrEmpty(strKey) OrElse String.IsNullOrEmpty(strIniPath) Then
                Return 0
            End If
            If strValue Is Nothing Then
                strValue = String.Empty
            End If

            Dim strFullPath As String = Path.GetFullPath(strIniPath)
            ' The whole read-modify-write runs under objIniLock, the same lock the reader holds,
            ' so readers wait for the finished file.
            SyncLock objIniLock
                Dim lstLines As New List(Of String)
                Dim blnBom As Boolean = False
                If File.Exists(strFullPath) Then
                    Dim bytData As Byte() = File.ReadAllBytes(strFullPath)
                    ' Records whether the file began with the UTF-8 byte-order mark, so the
                    ' rewrite below keeps or omits it to match.
                    blnBom = bytData.Length >= 3 AndAlso bytData(0) = &HEF AndAlso bytData(1) = &HBB AndAlso bytData(2) = &HBF
                    Using sr As New StreamReader(New MemoryStream(bytData), Encoding.UTF8, True)
                        Dim strLine As String = sr.ReadLine()
                        While strLine IsNot Nothing
                            lstLines.Add(strLine)
                            strLine = sr.ReadLine()
                        End While
                    End Using
                End If

                ' The key line is rebuilt as plain key=value, so a replaced line loses its old
                ' spacing and any quotes around the old value.
                Dim strNewLine As String = strKey & "=" & strValue
                Dim intSection As Integer = -1
                Dim intLastKey As Integer = -1
                Dim blnDone As Boolean = False
                ' A single pass finds the first header matching strSection case-insensitively,
                ' then either replaces the key inside it or notes where a new key should go.
                For i As Integer = 0 To lstLines.Count - 1
                    Dim strTrim As String = lstLines(i).Trim()
                    If strTrim.StartsWith("[") AndAlso strTrim.EndsWith("]") Then
                        ' Reaching the next header after the target section ends the scan, so only
                        ' the first matching section is ever edited.
                        If intSection >= 0 Then
                            Exit For
                        End If
                        If String.Equals(strTrim.Substring(1, strTrim.Length - 2).Trim(), strSection, StringComparison.OrdinalIgnoreCase) Then
                            intSection = i
                            intLastKey = i
                        End If
                    ElseIf intSection >= 0 AndAlso strTrim.Length > 0 Then
                        ' Tracks the section's last non-blank line, comments included, so a new
                        ' key lands after it and before any blank lines that separate sections.
                        intLastKey = i
                        Dim intPos As Integer = strTrim.IndexOf("="c)
                        If Not strTrim.StartsWith(";") AndAlso intPos > 0 AndAlso
                           String.Equals(strTrim.Substring(0, intPos).Trim(), strKey, StringComparison.OrdinalIgnoreCase) Then
                            ' The first line in the section whose key matches case-insensitively
                            ' is replaced in place; later duplicates are left alone.
                            lstLines(i) = strNewLine
                            blnDone = True
                            Exit For
                        End If
                    End If
                Next

                If Not blnDone Then
                    If intSection >= 0 Then
                        ' Example: [A] at index 0, keys at 1 and 2, a blank line at 3 and [B] at 4
                        ' give intLastKey 2, so the new line is inserted at index 3, ahead of the
                        ' blank line.
                        lstLines.Insert(intLastKey + 1, strNewLine)
                    Else
                        ' A missing section is appended at the end, preceded by one blank line
                        ' unless the file is empty or already ends with a blank line.
                        If lstLines.Count > 0 AndAlso lstLines(lstLines.Count - 1).Trim().Length > 0 Then
                            lstLines.Add(String.Empty)
                        End If
                        lstLines.Add("[" & strSection & "]")
                        lstLines.Add(strNewLine)
                    End If
                End If

                ' The file is rewritten with CRLF line ends and one trailing CRLF, in UTF-8 with a
                ' BOM only if the old file had one; a new file gets none.
                File.WriteAllText(strFullPath, String.Join(vbCrLf, lstLines) & vbCrLf, New UTF8Encoding(blnBom))
                ' Dropping the entry forces the next read to re-parse, rather than relying on the
                ' write-time and size check.
                dicIniCache.Remove(strFullPath)
            End SyncLock
            Return 1
        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString())
            ' Any exception, from I/O for example, is logged and reported as 0.
            Return 0
        End Try
    End Function

#End Region

#Region "メッセージ"

    ''' <summary>
    ''' メッセージIDの種別ラベル（"ERROR" / "WARN" / "INFO"）のキー
    ''' </summary>
    Private Shared Function funcstrGetMsgKind(ByVal strMsgId As String) As String
        ' Only the second character of the ID decides: E, W or I, case-sensitive, gives the error,
        ' warning or info key. Any other character, or an ID shorter than two characters, gives
        ' empty, which later means no icon and an empty title.
        If Not String.IsNullOrEmpty(strMsgId) AndAlso strMsgId.Length >= 2 Then
            Select Case strMsgId.Substring(1, 1)
                Case "E"
                    Return ComCConstNORREZA.C_MSG_ITEM_ERROR
                Case "W"
                    Return ComCConstNORREZA.C_MSG_ITEM_WARN
                Case "I"
                    Return ComCConstNORREZA.C_MSG_ITEM_INFO
            End Select
        End If
        Return String.Empty
    End Function

    ''' <summary>
    ''' 言語ファイル[MESSAGE]の文言。無い場合は Nothing。
    ''' </summary>
    Private Shared Function funcstrGetMsgText(ByVal strMsgId As String) As String
        Dim strValue As String = Nothing
        If String.IsNullOrEmpty(strMsgId) Then
            Return Nothing
        End If
        ' The kind keys themselves are also looked up in this section, which is how funcintShowMsg
        ' and P_SubSetMsg get translated labels.
        If CommonLanguageManager.funcGetLanguageSection(ComCConstNORREZA.C_SEC_MSG).TryGetValue(strMsgId, strValue) Then
            Return CommonLanguageManager.funcstrConvLine(strValue)
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' {0} {1} {2} をパラメータで置き換える
    ''' </summary>
    Private Shared Function funcstrSetParam(ByVal strMsg As String, ByVal strParam1 As String, ByVal strParam2 As String, ByVal strParam3 As String) As String
        If String.IsNullOrEmpty(strMsg) Then
            Return strMsg
        End If
        ' Plain text replacement, not String.Format: Nothing becomes empty, placeholders without a
        ' parameter vanish, and other braces are left alone. Example: "{0} of {1}" with "A" and
        ' Nothing gives "A of ".
        Return strMsg.Replace("{0}", If(strParam1, String.Empty)) _
                     .Replace("{1}", If(strParam2, String.Empty)) _
                     .Replace("{2}", If(strParam3, String.Empty))
    End Function

    ''' <summary>
    ''' メッセージボックスを表示する。
    ''' 戻り値：OK/はい＝1、キャンセル/いいえ＝2（YesNo）。YesNoCancel は はい＝6、いいえ＝7、キャンセル＝2。
    ''' </summary>
    Private Shared Function funcintShowMsg(ByVal strText As String, ByVal strKind As String, ByVal intBtn As Integer,
                                           ByVal defaultButton As MessageBoxDefaultButton) As Integer
        Dim strTitle As String = strKind
        ' The title is the translated kind label when the language file has one, and the raw kind
        ' key otherwise.
        Dim strLabel As String = funcstrGetMsgText(strKind)
        If Not String.IsNullOrEmpty(strLabel) Then
            strTitle = strLabel
        End If

        Dim icon As MessageBoxIcon
        Select Case strKind
            Case ComCConstNORREZA.C_MSG_ITEM_ERROR
                icon = MessageBoxIcon.Error
            Case ComCConstNORREZA.C_MSG_ITEM_WARN
                icon = MessageBoxIcon.Warning
            Case ComCConstNORREZA.C_MSG_ITEM_INFO
                icon = MessageBoxIcon.Information
            Case Else
                icon = MessageBoxIcon.None
        End Select

        Dim buttons As MessageBoxButtons
        Select Case intBtn
            Case MessageBoxButtons.OKCancel, MessageBoxButtons.AbortRetryIgnore, MessageBoxButtons.YesNoCancel,
                 MessageBoxButtons.YesNo, MessageBoxButtons.RetryCancel
                ' Only the listed button sets pass through; any other intBtn falls back to a
                ' single OK button.
                buttons = CType(intBtn, MessageBoxButtons)
            Case Else
                buttons = MessageBoxButtons.OK
        End Select

        'エラー詳細
        If errorContent IsNot Nothing AndAlso strKind = ComCConstNORREZA.C_MSG_ITEM_ERROR Then
            ' The pending exception's message is appended only to error-kind boxes and then
            ' cleared, so it is shown once. For other kinds it stays pending for the next error
            ' message.
            strText = strText & vbCrLf & vbCrLf & errorContent.Message
            errorContent = Nothing
        End If

        ' Each shown text is logged at Info level before the modal box blocks.
        CommonLog.Loggers.Out().Info("Message: " & strText)
        Dim result As DialogResult = MessageBox.Show(strText, strTitle, buttons, icon, defaultButton)

        ' Yes/No answers are folded into OK (1) and Cancel (2), so callers can test the same
        ' values as for OKCancel. Other button sets return the raw DialogResult; Yes in
        ' YesNoCancel, for example, is 6.
        If buttons = MessageBoxButtons.YesNo Then
            If result = DialogResult.Yes Then
                Return DialogResult.OK
            End If
            Return DialogResult.Cancel
        End If
        Return result
    End Function

    ''' <summary>
    ''' メッセージIDの文言を取得する。無い場合は空文字。
    ''' </summary>
    Public Shared Sub P_FuncMsgGet(ByVal strMsgId As String, ByRef strMsg As String)
        ' A missing ID or text yields an empty string, never Nothing.
        strMsg = If(funcstrGetMsgText(strMsgId), String.Empty)
    End Sub

    ''' <summary>
    ''' メッセージIDの文言を取得し、{0}{1}{2} をパラメータで置き換える。
    ''' </summary>
    Public Shared Sub P_FuncMsgGet(ByVal strMsgId As String, ByVal strParam1 As String, ByVal strParam2 As String, ByVal strParam3 As String, ByRef strMsg As String)
        ' The text is looked up first and the parameters substituted after, so parameter values
        ' are inserted as given.
        strMsg = funcstrSetParam(If(funcstrGetMsgText(strMsgId), String.Empty), strParam1, strParam2, strParam3)
    End Sub

    ''' <summary>
    ''' メッセージIDの文言を表示する（intBtn：0=OK、1=OKCancel、3=YesNoCancel、4=YesNo）。
    ''' 文言が無い場合は渡された文字列をそのまま表示する。
    ''' </summary>
    Public Shared Function P_FuncMsgDisp(ByVal strMsgId As String, Optional ByVal intBtn As Integer = 0, Optional ByVal strParam As String = "") As Integer
        ' strParam becomes {0}; {1} and {2} are replaced with empty text.
        Return P_FuncMsgDisp(strMsgId, strParam, String.Empty, String.Empty, intBtn)
    End Function

    ''' <summary>
    ''' メッセージIDの文言の {0}{1}{2} を置き換えて表示する。
    ''' </summary>
    Public Shared Function P_FuncMsgDisp(ByVal strMsgId As String, ByVal strParam1 As String, Optional ByVal strParam2 As String = "",
                                         Optional ByVal strParam3 As String = "", Optional ByVal intBtn As Integer = 0) As Integer
        ' メッセージIDが空（呼び出し元で表示するメッセージが無い）場合は表示しない
        If String.IsNullOrEmpty(strMsgId) Then
            ' Returns OK (1) without showing anything, so callers that continue on OK simply carry
            ' on.
            Return DialogResult.OK
        End If
        Dim strText As String = funcstrGetMsgText(strMsgId)
        If strText Is Nothing Then
            ' With no text for the ID, the ID itself is shown, which makes the missing entry
            ' visible; the icon still follows the ID's second character.
            strText = If(strMsgId, String.Empty)
        End If
        strText = funcstrSetParam(strText, strParam1, strParam2, strParam3)
        Return funcintShowMsg(strText, funcstrGetMsgKind(strMsgId), intBtn, MessageBoxDefaultButton.Button1)
    End Function

    ''' <summary>
    ''' 既定ボタンを指定して表示する（intDefault：256＝2番目のボタン、512＝3番目のボタン）。
    ''' </summary>
    Public Shared Function P_FuncMsgDispWithDefaultNo(ByVal strMsgId As String, ByVal intBtn As Integer, ByVal intDefault As Integer, ByVal strParam As String) As Integer
        ' Unlike P_FuncMsgDisp, an empty ID still shows a box, with empty text and an empty title.
        Dim strText As String = funcstrGetMsgText(strMsgId)
        If strText Is Nothing Then
            strText = If(strMsgId, String.Empty)
        End If
        strText = funcstrSetParam(strText, strParam, String.Empty, String.Empty)
        Dim defaultButton As MessageBoxDefaultButton = MessageBoxDefaultButton.Button1
        ' intDefault is compared with the MessageBoxDefaultButton values; any other number keeps
        ' the first button as the default.
        If intDefault = MessageBoxDefaultButton.Button2 Then
            defaultButton = MessageBoxDefaultButton.Button2
        ElseIf intDefault = MessageBoxDefaultButton.Button3 Then
            defaultButton = MessageBoxDefaultButton.Button3
        End If
        Return funcintShowMsg(strText, funcstrGetMsgKind(strMsgId), intBtn, defaultButton)
    End Function

    ''' <summary>
    ''' 文言を直接指定して表示する（strKind："E"＝エラー、"W"＝ワーニング、"I"＝情報）。
    ''' </summary>
    Public Shared Function P_FuncMsgDisp_MessageSpecified(ByVal strMsg As String, ByVal strKind As String,
                                                          Optional ByVal intBtn As Integer = 0, Optional ByVal strParam As String = "") As Integer
        Dim strText As String = funcstrSetParam(If(strMsg, String.Empty), strParam, String.Empty, String.Empty)
        ' The leading "A" shifts strKind to index 1, where funcstrGetMsgKind reads it: "W" becomes
        ' "AW" and gives the warning key. Only the first character of strKind matters.
        Return funcintShowMsg(strText, funcstrGetMsgKind("A" & strKind), intBtn, MessageBoxDefaultButton.Button1)
    End Function

    ''' <summary>
    ''' エラー一覧（ErrorDataTable）に1行追加する。
    ''' 種別：IDの2文字目が E なら ERROR、それ以外は WARN。文言の {0} は項目名。
    ''' </summary>
    Public Shared Sub P_SubSetMsg(ByVal strMsgId As String, ByVal strFormName As String, ByVal strRowNo As String,
                                  ByVal strItemName As String, ByVal dtError As DataTable)
        Dim strKind As String = String.Empty
        If Not String.IsNullOrEmpty(strMsgId) AndAlso strMsgId.Length >= 2 AndAlso strMsgId.Substring(1, 1) = "E" Then
            P_FuncMsgGet(ComCConstNORREZA.C_MSG_ITEM_ERROR, strKind)
        Else
            P_FuncMsgGet(ComCConstNORREZA.C_MSG_ITEM_WARN, strKind)
        End If

        Dim strMsg As String = String.Empty
        P_FuncMsgGet(strMsgId, strItemName, String.Empty, String.Empty, strMsg)

        ' dtError must already have all eight columns named below, or the indexer throws. 項目ID and
        ' FormID are always left empty here.
        Dim row As DataRow = dtError.NewRow()
        row("種別") = strKind
        row("画面名") = If(strFormName, String.Empty)
        row("行番号") = If(strRowNo, String.Empty)
        row("項目ID") = String.Empty
        row("項目名") = If(strItemName, String.Empty)
        row("エラー内容") = strMsg
        row("FormID") = String.Empty
        row("エラーID") = If(strMsgId, String.Empty)
        dtError.Rows.Add(row)
    End Sub

    ''' <summary>
    ''' コントロールの背景をエラー色にする
    ''' </summary>
    Public Shared Sub P_SubSetErrorColor(ByVal ctrl As Control)
        If ctrl IsNot Nothing Then
            ctrl.BackColor = C_ERROR_COLOR
        End If
    End Sub

    ''' <summary>
    ''' スプレッドのセルの背景をエラー色にする（blnFlg はどちらでも同じ色）
    ''' </summary>
    Public Shared Sub P_SubSetErrorColor(ByVal sheet As FarPoint.Win.Spread.SheetView, ByVal intRow As Integer, ByVal intCol As Integer,
                                         Optional ByVal blnFlg As Boolean = False)
        ' A null sheet, or a row or column outside the sheet, is ignored rather than throwing.
        If sheet Is Nothing OrElse intRow < 0 OrElse intCol < 0 OrElse intRow >= sheet.RowCount OrElse intCol >= sheet.ColumnCount Then
            Return
        End If
        sheet.Cells(intRow, intCol).BackColor = C_ERROR_COLOR
    End Sub

#End Region

#Region "入力チェック"

    ''' <summary>
    ''' 値があれば True
    ''' </summary>
    Public Shared Function P_FuncNullChk(ByVal objValue As Object) As Boolean
        ' Whitespace counts as a value: " " returns True, while Nothing, DBNull and "" return
        ' False.
        If objValue Is Nothing OrElse IsDBNull(objValue) Then
            Return False
        End If
        Return objValue.ToString().Length > 0
    End Function

    ''' <summary>
    ''' 文字数が intMaxLength 以下なら True
    ''' </summary>
    Public Shared Function P_FuncTrussNumChk(ByVal strValue As String, ByVal intMaxLength As Integer) As Boolean
        If strValue Is Nothing Then
            Return True
        End If
        ' Counts UTF-16 code units, so a character stored as a surrogate pair counts as two.
        ' Nothing always passes.
        Return strValue.Length <= intMaxLength
    End Function

    ''' <summary>
    ''' 全角（東アジアの全角・広幅）文字か
    ''' </summary>
    Private Shared Function funcblnIsFullWidth(ByVal chr As Char) As Boolean
        Dim intCode As Integer = AscW(chr)
        ' Brings a negative AscW result into the 0 to &HFFFF range before the range tests.
        If intCode < 0 Then
            intCode += &H10000
        End If
        ' Each pair is an inclusive code-unit range; a character in any of them counts as full
        ' width.
        Return (intCode >= &H1100 AndAlso intCode <= &H115F) OrElse
               (intCode >= &H2E80 AndAlso intCode <= &HA4CF) OrElse
               (intCode >= &HAC00 AndAlso intCode <= &HD7A3) OrElse
               (intCode >= &HD800 AndAlso intCode <= &HDFFF) OrElse
               (intCode >= &HF900 AndAlso intCode <= &HFAFF) OrElse
               (intCode >= &HFE30 AndAlso intCode <= &HFE4F) OrElse
               (intCode >= &HFF00 AndAlso intCode <= &HFF60) OrElse
               (intCode >= &HFFE0 AndAlso intCode <= &HFFE6)
    End Function

    ''' <summary>
    ''' 全角文字を含まなければ True
    ''' </summary>
    Public Shared Function P_FuncCheckAllHalf(ByVal strValue As String) As Boolean
        If String.IsNullOrEmpty(strValue) Then
            Return True
        End If
        ' Stops at the first full-width character; empty input and Nothing pass.
        For Each chr As Char In strValue
            If funcblnIsFullWidth(chr) Then
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' 物質群名用：全角文字を含まなければ True（ギリシャ文字、′″ は可）
    ''' </summary>
    Public Shared Function P_FuncCheckAllHalfforSubstance(ByVal strValue As String) As Boolean
        If String.IsNullOrEmpty(strValue) Then
            Return True
        End If
        For Each chr As Char In strValue
            ' The range and the two single code points are accepted before the width test, so they
            ' pass even where that test would reject them.
            If (chr >= ChrW(&H370) AndAlso chr <= ChrW(&H3FF)) OrElse chr = ChrW(&H2032) OrElse chr = ChrW(&H2033) Then
                Continue For
            End If
            If funcblnIsFullWidth(chr) Then
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' 全角のダブルクォーテーション（“ ” ＂ 〝 〞）を含まなければ True
    ''' </summary>
    Public Shared Function P_FuncCheckDabbuluAllHalf(ByVal objValue As Object) As Boolean
        If objValue Is Nothing OrElse IsDBNull(objValue) Then
            Return True
        End If
        ' Only these five code points are rejected, and the ASCII double quote passes; DBNull and
        ' Nothing pass too.
        Return objValue.ToString().IndexOfAny(New Char() {ChrW(&H201C), ChrW(&H201D), ChrW(&HFF02), ChrW(&H301D), ChrW(&H301E)}) < 0
    End Function

    ''' <summary>
    ''' 日付（yyyy-MM-dd）なら True。空は True。
    ''' </summary>
    Public Shared Function P_FuncDateChk(ByVal strValue As String) As Boolean
        If String.IsNullOrEmpty(strValue) Then
            Return True
        End If
        Dim dtm As DateTime
        ' Exact pattern only: a month or day without its leading zero, or surrounding spaces,
        ' fails.
        Return DateTime.TryParseExact(strValue, "yyyy-MM-dd", CultureInfo.InvariantCulture, DateTimeStyles.None, dtm)
    End Function

    ''' <summary>
    ''' 数値（符号・小数点可、現在のカルチャ）なら True
    ''' </summary>
    Public Shared Function P_FunCheckNum(ByVal strValue As String) As Boolean
        If String.IsNullOrEmpty(strValue) Then
            Return False
        End If
        Dim decValue As Decimal
        ' Whitespace, group separators and exponents are not allowed. With "." as the decimal
        ' separator, "-12.5" passes while " 12" and "1,000" fail.
        Return Decimal.TryParse(strValue, NumberStyles.AllowLeadingSign Or NumberStyles.AllowDecimalPoint, CultureInfo.CurrentCulture, decValue)
    End Function

    ''' <summary>
    ''' 整数部 intIntDigits 桁以内、小数部 intDecDigits 桁以内なら True
    ''' </summary>
    Public Shared Function P_FuncNumCntChk(ByVal strValue As String, ByVal intIntDigits As Integer, ByVal intDecDigits As Integer) As Boolean
        ' Syntax is checked first, so empty or non-numeric input is False.
        If Not P_FunCheckNum(strValue) Then
            Return False
        End If
        ' The sign is dropped before counting, and leading zeros count as digits. With "." as the
        ' separator, "-123.45" against 3 and 2 splits into "123" and "45" and passes; with 2
        ' integer digits it fails. ".5" has an integer part of length 0.
        Dim strNum As String = strValue.Trim().TrimStart("+"c, "-"c)
        Dim strInt As String = strNum
        Dim strDec As String = String.Empty
        Dim intPos As Integer = strNum.IndexOf(SYS_DECIMAL_SEPARATOR, StringComparison.Ordinal)
        If intPos >= 0 Then
            strInt = strNum.Substring(0, intPos)
            strDec = strNum.Substring(intPos + SYS_DECIMAL_SEPARATOR.Length)
        End If
        Return strInt.Length <= intIntDigits AndAlso strDec.Length <= intDecDigits
    End Function

    ''' <summary>
    ''' 電話番号：半角数字・ハイフン・プラスのみなら True。空は True。
    ''' </summary>
    Public Shared Function P_FuncblnCheckCode(ByVal strValue As String) As Boolean
        If String.IsNullOrEmpty(strValue) Then
            Return True
        End If
        For Each chr As Char In strValue
            ' Position is not checked, so strings like "+-+" or "1-2-3" pass.
            If Not ((chr >= "0"c AndAlso chr <= "9"c) OrElse chr = "-"c OrElse chr = "+"c) Then
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' 半角数字のみなら True。空は True。
    ''' </summary>
    Public Shared Function P_FuncblnCheckNumber(ByVal strValue As String) As Boolean
        If String.IsNullOrEmpty(strValue) Then
            Return True
        End If
        For Each chr As Char In strValue
            ' Only ASCII 0 to 9 pass; full-width digits fail.
            If Not (chr >= "0"c AndAlso chr <= "9"c) Then
                Return False
            End If
        Next
        Return True
    End Function

#End Region

#Region "キー入力制御"

    ''' <summary>
    ''' 改行（Enter）を入力させない
    ''' </summary>
    Public Shared Sub P_SubCheckEnter(ByVal e As KeyPressEventArgs)
        ' Both CR and LF are suppressed, covering either line-break character a key press may
        ' deliver.
        If e.KeyChar = ChrW(Keys.Enter) OrElse e.KeyChar = ChrW(Keys.LineFeed) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' 半角数字のみ入力可
    ''' </summary>
    Public Shared Sub P_SubCheckNum(ByVal e As KeyPressEventArgs)
        ' Control characters stay allowed so Backspace and shortcut keys keep working; this
        ' handler only sees typed characters, not pasted text.
        If Not (Char.IsControl(e.KeyChar) OrElse (e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c)) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' 半角数字と「+」のみ入力可
    ''' </summary>
    Public Shared Sub P_SubCheckNumPlus(ByVal e As KeyPressEventArgs)
        If Not (Char.IsControl(e.KeyChar) OrElse (e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) OrElse e.KeyChar = "+"c) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' 半角英数記号のみ入力可
    ''' </summary>
    Public Shared Sub P_SubCheckEngNum(ByVal e As KeyPressEventArgs)
        ' Space through tilde is the printable ASCII range; full-width and accented characters are
        ' blocked.
        If Not (Char.IsControl(e.KeyChar) OrElse (e.KeyChar >= " "c AndAlso e.KeyChar <= "~"c)) Then
            e.Handled = True
        End If
    End Sub

#End Region

#Region "画面共通"

    ''' <summary>
    ''' 画面を操作可能に戻す（P_SubDisable の解除）
    ''' </summary>
    Public Shared Sub P_SubEnable(ByVal frm As Form)
        If frm Is Nothing Then
            Return
        End If
        ' Must run after every P_SubDisable on all paths, or the form stays disabled with the wait
        ' cursor.
        frm.Enabled = True
        frm.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' 処理中は画面を操作不可にし、待機カーソルにする
    ''' </summary>
    Public Shared Sub P_SubDisable(ByVal frm As Form)
        If frm Is Nothing Then
            Return
        End If
        frm.Cursor = Cursors.WaitCursor
        ' Disabling the form also blocks input to all of its child controls until P_SubEnable.
        frm.Enabled = False
    End Sub

    ''' <summary>
    ''' 表示言語のフォント名（中国語は簡体字を表示できるフォント）
    ''' </summary>
    Private Shared Function funcstrGetFontName() As String
        ' Chinese gets a font that can show Simplified Chinese; every other language value,
        ' recognised or not, gets the Japanese UI font.
        If ComCConstNORREZA.C_KEY_LAN_CH.Equals(P_strLanName) Then
            Return "Microsoft YaHei"
        End If
        Return "メイリオ"
    End Function

    ''' <summary>
    ''' 全コントロール（メニュー項目含む）のフォントを表示言語のフォントにする。サイズ・スタイルはそのまま。
    ''' </summary>
    Public Shared Sub P_SubSetControlFont(ByVal frm As Form)
        If frm Is Nothing Then
            Return
        End If
        Dim strFontName As String = funcstrGetFontName()
        subSetFont(frm, strFontName)
    End Sub

    Private Shared Sub subSetFont(ByVal ctrl As Control, ByVal strFontName As String)
        ' A new Font is made only when the family differs, keeping size, style, unit and GDI
        ' charset, so a second call changes nothing.
        If ctrl.Font IsNot Nothing AndAlso ctrl.Font.Name <> strFontName Then
            ctrl.Font = New Font(strFontName, ctrl.Font.Size, ctrl.Font.Style, ctrl.Font.Unit, ctrl.Font.GdiCharSet)
        End If
        ' ToolStrip items are not child controls, so they are walked separately, nested drop-downs
        ' included.
        If TypeOf ctrl Is ToolStrip Then
            subSetItemFont(DirectCast(ctrl, ToolStrip).Items, strFontName)
        End If
        ' Recursion reaches controls at any nesting depth.
        For Each ctrlChild As Control In ctrl.Controls
            subSetFont(ctrlChild, strFontName)
        Next
    End Sub

    Private Shared Sub subSetItemFont(ByVal items As ToolStripItemCollection, ByVal strFontName As String)
        For Each item As ToolStripItem In items
            If item.Font IsNot Nothing AndAlso item.Font.Name <> strFontName Then
                item.Font = New Font(strFontName, item.Font.Size, item.Font.Style, item.Font.Unit, item.Font.GdiCharSet)
            End If
            If TypeOf item Is ToolStripDropDownItem Then
                subSetItemFont(DirectCast(item, ToolStripDropDownItem).DropDownItems, strFontName)
            End If
        Next
    End Sub

    ''' <summary>
    ''' オーナー描画のコンボボックスの項目の高さをフォントに合わせる
    ''' </summary>
    Public Shared Sub P_SubSetItemHeight(ByVal cbo As ComboBox)
        If cbo Is Nothing Then
            Return
        End If
        ' "Ag" spans both an ascender and a descender, and 4 pixels of padding are added; a
        ' measured height of 16 gives ItemHeight 20. Call it again after changing the font.
        cbo.ItemHeight = TextRenderer.MeasureText("Ag", cbo.Font).Height + 4
    End Sub

#End Region

#Region "文字列・数値・ファイル名"

    ''' <summary>
    ''' 小数点記号の変換
    ''' intMode 1：「.」→ 表示用（現在のカルチャ）、2：表示用 →「.」（XML用）
    ''' </summary>
    Public Shared Function convertDecimalNumber(ByVal strValue As String, ByVal intMode As Integer) As String
        ' Nothing becomes empty. When the culture already uses ".", the text comes back unchanged
        ' in both modes. Under a comma culture, mode 1 turns "1.5" into "1,5" and mode 2 turns it
        ' back; any other mode returns the input.
        If String.IsNullOrEmpty(strValue) OrElse SYS_DECIMAL_SEPARATOR = "." Then
            Return If(strValue, String.Empty)
        End If
        If intMode = 1 Then
            Return strValue.Replace(".", SYS_DECIMAL_SEPARATOR)
        ElseIf intMode = 2 Then
            Return strValue.Replace(SYS_DECIMAL_SEPARATOR, ".")
        End If
        Return strValue
    End Function

    ''' <summary>
    ''' 左括弧（日本語・中国語は全角）
    ''' </summary>
    Public Shared Function P_FuncLeftBrackets() As String
        ' Only English gets ASCII brackets; Japanese, Chinese and any unrecognised language value
        ' get full-width ones.
        If ComCConstNORREZA.C_KEY_LAN_EN.Equals(P_strLanName) Then
            Return "("
        End If
        Return "（"
    End Function

    ''' <summary>
    ''' 右括弧（日本語・中国語は全角）
    ''' </summary>
    Public Shared Function P_FuncRightBrackets() As String
        If ComCConstNORREZA.C_KEY_LAN_EN.Equals(P_strLanName) Then
            Return ")"
        End If
        Return "）"
    End Function

    ''' <summary>
    ''' 日付形式の書式
    ''' </summary>
    Private Shared Function funcstrGetDateFormat(ByVal enmType As ComCConstNORREZA.enmDateType) As String
        Select Case enmType
            Case ComCConstNORREZA.enmDateType.ShortLine
                Return "yyyy-MM-dd"
            Case ComCConstNORREZA.enmDateType.Slash
                Return "yyyy/MM/dd"
            Case Else
                Return "yyyyMMdd"
        End Select
    End Function

    ''' <summary>
    ''' 日付の形式を変換する（ShortLine：yyyy-MM-dd、Slash：yyyy/MM/dd、Original：yyyyMMdd）。
    ''' 日付として読めない場合は元の文字列を返す。
    ''' </summary>
    Public Shared Function P_FuncDateFormat(ByVal strDate As String, ByVal enmFrom As ComCConstNORREZA.enmDateType,
                                            ByVal enmTo As ComCConstNORREZA.enmDateType) As String
        If String.IsNullOrEmpty(strDate) Then
            Return String.Empty
        End If
        Dim strValue As String = strDate.Trim()
        Dim dtm As DateTime
        Dim arrFormat As String()
        Select Case enmFrom
            Case ComCConstNORREZA.enmDateType.ShortLine
                ' The second pattern also accepts a month and day without leading zeros; the
                ' default case accepts only eight digits.
                arrFormat = New String() {"yyyy-MM-dd", "yyyy-M-d"}
            Case ComCConstNORREZA.enmDateType.Slash
                arrFormat = New String() {"yyyy/MM/dd", "yyyy/M/d"}
            Case Else
                arrFormat = New String() {"yyyyMMdd"}
        End Select
        ' If the strict formats fail, a free-form parse in the current culture is tried, so other
        ' layouts can still convert. Only when both fail is the original, untrimmed string
        ' returned.
        If Not DateTime.TryParseExact(strValue, arrFormat, CultureInfo.InvariantCulture, DateTimeStyles.None, dtm) AndAlso
           Not DateTime.TryParse(strValue, CultureInfo.CurrentCulture, DateTimeStyles.None, dtm) Then
            Return strDate
        End If
        ' Formatted with the invariant culture, so "/" and "-" are written literally rather than
        ' as the culture's date separator.
        Return dtm.ToString(funcstrGetDateFormat(enmTo), CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' DBNull・Nothing は空文字
    ''' </summary>
    Public Shared Function P_FuncGetString(ByVal objValue As Object) As String
        If objValue Is Nothing OrElse IsDBNull(objValue) Then
            Return String.Empty
        End If
        Return objValue.ToString()
    End Function

    ''' <summary>
    ''' DBNull・Nothing・数値でない値は 0
    ''' </summary>
    Public Shared Function P_FuncGetInt(ByVal objValue As Object) As Integer
        Dim intValue As Integer
        ' Only whole numbers parse: "12" gives 12, while "1.5", a value beyond Integer range,
        ' DBNull or "abc" give 0.
        If Integer.TryParse(P_FuncGetString(objValue).Trim(), intValue) Then
            Return intValue
        End If
        Return 0
    End Function

    ''' <summary>
    ''' ファイル名に使えない文字（\ / : * ? " &lt; &gt; | と制御文字）を「_」にする
    ''' </summary>
    Public Shared Function P_StrProductAfterNm(ByVal strName As String) As String
        If String.IsNullOrEmpty(strName) Then
            Return String.Empty
        End If
        Dim sb As New StringBuilder(strName.Length)
        For Each chr As Char In strName.Trim()
            ' Also replaces any character the platform reports as invalid in file names. Example:
            ' " A/B:C " is trimmed, then becomes "A_B_C".
            If Char.IsControl(chr) OrElse "\/:*?""<>|".IndexOf(chr) >= 0 OrElse Array.IndexOf(Path.GetInvalidFileNameChars(), chr) >= 0 Then
                sb.Append("_"c)
            Else
                sb.Append(chr)
            End If
        Next
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' 参照番号_日時（一時保存の出力名）
    ''' </summary>
    Public Shared Function P_StrTempFileNm(ByVal strReferenceNo As String, ByVal strTime As String) As String
        ' An empty reference number leaves only the time part, with no leading underscore.
        Return funcstrJoinName(P_StrProductAfterNm(strReferenceNo), strTime)
    End Function

    ''' <summary>
    ''' 製品名_日時_行番号(3桁).xml（一時保存の製品ごとのXML）
    ''' </summary>
    Public Shared Function P_StrTempFilesNm(ByVal strName As String, ByVal strTime As String, ByVal intIndex As Integer) As String
        ' intIndex is zero-based: 0 gives "001", while 999 gives "1000", because "000" only sets a
        ' minimum width. The name is used as given and is not cleaned by P_StrProductAfterNm.
        Return funcstrJoinName(funcstrJoinName(strName, strTime), (intIndex + 1).ToString("000")) & ".xml"
    End Function

    ''' <summary>
    ''' 開いたファイルの作業用コピー名：製品名_日時(ミリ秒まで)_番号(3桁).xml
    ''' </summary>
    Public Shared Function P_StrRealTempFileNm(ByVal strName As String, ByVal intNo As Integer) As String
        ' The timestamp is read from the local clock at call time, so two calls with the same name
        ' and number in the same millisecond produce the same name.
        Return funcstrJoinName(funcstrJoinName(strName, Now.ToString("yyyyMMddHHmmssfff")), intNo.ToString("000")) & ".xml"
    End Function

    ''' <summary>
    ''' 参照番号_日時（依頼出力名）
    ''' </summary>
    Public Shared Function P_StrRequestFileNm(ByVal strReferenceNo As String, ByVal strTime As String) As String
        ' Request and temporary outputs share one naming scheme, so changing P_StrTempFileNm
        ' changes both.
        Return P_StrTempFileNm(strReferenceNo, strTime)
    End Function

    ''' <summary>
    ''' 製品名_日時_行番号(3桁).xml（依頼出力の製品ごとのXML）
    ''' </summary>
    Public Shared Function P_StrRequestFilesNm(ByVal strName As String, ByVal strTime As String, ByVal intIndex As Integer) As String
        ' Delegates to P_StrTempFilesNm, so per-product request files follow the same zero-based
        ' index and naming rules.
        Return P_StrTempFilesNm(strName, strTime, intIndex)
    End Function

    ''' <summary>
    ''' 空でない部分を「_」でつなぐ
    ''' </summary>
    Private Shared Function funcstrJoinName(ByVal strFirst As String, ByVal strSecond As String) As String
        If String.IsNullOrEmpty(strFirst) Then
            Return If(strSecond, String.Empty)
        End If
        If String.IsNullOrEmpty(strSecond) Then
            Return strFirst
        End If
        Return strFirst & "_" & strSecond
    End Function

#End Region

#Region "バージョン"

    ''' <summary>
    ''' 統合バージョン表示「統合バージョン (物質バージョン/IEC関連バージョン)」から
    ''' (0)物質バージョン、(1)IEC関連バージョン を取り出す。無い場合は空文字。
    ''' </summary>
    Public Shared Function P_getSubStanceAndIECReleationVersion(ByVal strAllVer As String) As String()
        Dim arrRet As String() = New String() {String.Empty, String.Empty}
        If String.IsNullOrEmpty(strAllVer) Then
            Return arrRet
        End If
        ' Takes the text between the first "(" and the last ")" and splits it at "/". "5 (12/3)"
        ' gives {"12", "3"}, "5 (12)" gives {"12", ""}, and text without brackets gives two empty
        ' strings. Parts after the second are ignored.
        Dim intStart As Integer = strAllVer.IndexOf("(")
        Dim intEnd As Integer = strAllVer.LastIndexOf(")")
        If intStart < 0 OrElse intEnd <= intStart Then
            Return arrRet
        End If
        Dim arrVer As String() = strAllVer.Substring(intStart + 1, intEnd - intStart - 1).Split("/"c)
        arrRet(0) = arrVer(0).Trim()
        If arrVer.Length > 1 Then
            arrRet(1) = arrVer(1).Trim()
        End If
        Return arrRet
    End Function

    ''' <summary>
    ''' 統合バージョン表示を作る：「統合バージョン (物質バージョン/IEC関連バージョン)」
    ''' 成分情報・規制情報が未入力（"3" または空）のものは空にする。両方空なら統合バージョンのみ。
    ''' </summary>
    Public Shared Function P_getConsolidatedVersion(ByVal strConsolidatedVer As String, ByVal strSubstanceVer As String, ByVal strIECRelationVer As String,
                                                    ByVal strIngredientStatus As String, ByVal strRegulationStatus As String) As String
        Dim strSub As String = String.Empty
        Dim strRel As String = String.Empty
        ' A status of "3" or empty blanks that part. ("5", "12", "3", "1", "3") gives "5 (12/)",
        ' and with both parts blank the result is just "5". P_getSubStanceAndIECReleationVersion
        ' reads this format back.
        If Not String.IsNullOrEmpty(strIngredientStatus) AndAlso strIngredientStatus <> "3" Then
            strSub = If(strSubstanceVer, String.Empty)
        End If
        If Not String.IsNullOrEmpty(strRegulationStatus) AndAlso strRegulationStatus <> "3" Then
            strRel = If(strIECRelationVer, String.Empty)
        End If
        If String.IsNullOrEmpty(strSub) AndAlso String.IsNullOrEmpty(strRel) Then
            Return If(strConsolidatedVer, String.Empty)
        End If
        Return If(strConsolidatedVer, String.Empty) & " (" & strSub & "/" & strRel & ")"
    End Function

    ''' <summary>
    ''' 組成変換の対象外CAS番号リスト（CONVERT_FLAG が strConvertFlg のエリア情報の物質）
    ''' </summary>
    Public Shared Function funcgetConvertExcludedList() As List(Of String)
        Dim lstRet As New List(Of String)
        ' The database path is the data folder plus the DB name, both set by the shared
        ' constructor.
        Dim sqlite As New SQLiteDBHelper(P_strDataPath & P_strDbName)
        Dim dtb As New DataTable
        ' The flag is bound once as a parameter and used in both halves of the query.
        Dim param As SQLiteParameter() = {New SQLiteParameter("@CONVERT_FLAG", strConvertFlg)}
        ' Rows of type 'G' contribute the CAS_NO of their M_AREA_SUBSTANCE members; rows of type
        ' 'C' contribute their own CHEMICAL_CD. UNION removes duplicates between the two halves.
        Dim strSQL As String =
            "SELECT MAS.CAS_NO AS CAS_NO FROM M_AREA_SUBSTANCE MAS INNER JOIN M_AREA_INFO MAI " &
            "ON MAS.CHEMICAL_TYPE = MAI.CHEMICAL_TYPE AND MAS.CHEMICAL_CD = MAI.CHEMICAL_CD " &
            "WHERE MAS.CHEMICAL_TYPE = 'G' AND MAI.CONVERT_FLAG = @CONVERT_FLAG " &
            "UNION SELECT MAI.CHEMICAL_CD AS CAS_NO FROM M_AREA_INFO MAI " &
            "WHERE MAI.CHEMICAL_TYPE = 'C' AND MAI.CONVERT_FLAG = @CONVERT_FLAG"
        ' The connection is opened outside the Try, so a failure to open propagates. Once it is
        ' open, the Finally closes it even when the query throws.
        sqlite.subOpenDB()
        Try
            sqlite.subExecuteDataTable(strSQL, param, dtb)
        Finally
            sqlite.subCloseDB()
        End Try
        For Each row As DataRow In dtb.Rows
            Dim strCas As String = P_FuncGetString(row("CAS_NO"))
            ' Empty or DBNull values are dropped and duplicates skipped, keeping first-seen order.
            ' The result is not stored in convertExcludedList; callers assign it themselves.
            If Not String.IsNullOrEmpty(strCas) AndAlso Not lstRet.Contains(strCas) Then
                lstRet.Add(strCas)
            End If
        Next
        Return lstRet
    End Function

#End Region

End Class
