' Wraps common file and folder operations from System.IO, and the Windows Forms file dialogs, for
' the rest of the program. The class keeps no state, so each method stands alone, and the three
' dialog helpers are Shared. Failure handling differs by method. Some return a marker value
' (False, -1, an empty string or list, Nothing), while others let the exception reach the caller.
' File listings use Directory.GetFiles without a search option, so they cover only files directly
' in the folder.
Imports System.IO
Imports System.Windows.Forms

Public Class CommonFileIo


    Public Function funcBoolExistsFile(ByVal strFilePath As String) As Boolean
        If File.Exists(strFilePath) Then
            Return True
        End If
        Return False
    End Function

    Public Function funcBoolExistsFolder(ByVal strFolderPath As String) As Boolean
        If Directory.Exists(strFolderPath) Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Returns 0 for a missing or empty folder and -1 when listing fails, so callers tell the two
    ''' apart by sign.
    ''' </summary>
    Public Function funcIntGetFilesCnt(ByVal strFolderPath As String) As Integer
        Dim intCount As Integer = 0
        If Directory.Exists(strFolderPath) Then
            Try
                Dim files As String() = Directory.GetFiles(strFolderPath)
                intCount = files.Length
            Catch ex As Exception
                Return -1
            End Try
        End If
        Return intCount
    End Function

    ''' <summary>
    ''' Returns True when the folder exists or was created; a creation error goes to the caller
    ''' instead of returning False.
    ''' </summary>
    Public Function funcBoolCreateFolder(ByVal strFolderPath As String) As Boolean

        If Directory.Exists(strFolderPath) Then
            Return True
        End If
        Try
            Directory.CreateDirectory(strFolderPath)
            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' A missing file is ignored; other delete errors reach the caller.
    ''' </summary>
    Public Sub SubRemoveFile(ByVal strFilePath As String)
        If File.Exists(strFilePath) Then
            File.Delete(strFilePath)
        End If
    End Sub

    ''' <summary>
    ''' Deletes only files directly in the folder, optionally only those whose extension equals
    ''' strFileExtension including its dot, such as ".csv". The folder and its subfolders stay.
    ''' Returns True or throws.
    ''' </summary>
    Public Function funcBoolRemoveFolder(ByVal strFolderPath As String, Optional ByVal strFileExtension As String = "") As Boolean
        If Directory.Exists(strFolderPath) Then
            Try
                Dim files As String() = Directory.GetFiles(strFolderPath)
                Dim strFile As String
                If files.Length > 0 Then
                    For Each strFile In files
                        If File.Exists(strFile) Then
                            If String.IsNullOrEmpty(strFileExtension) OrElse Path.GetExtension(strFile) = strFileExtension Then
                                File.Delete(strFile)
                            End If
                        End If
                    Next
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End If
        Return True
    End Function

    ''' <summary>
    ''' Empties the folder in two steps, files first, then subfolders with their contents; with
    ''' blnDelFlg the folder itself is removed too. A missing folder returns True without doing
    ''' anything.
    ''' </summary>
    Public Function funcBoolRemoveAll(ByVal strFolderPath As String, Optional ByVal blnDelFlg As Boolean = False) As Boolean
        If Directory.Exists(strFolderPath) Then
            Try
                Dim files As String() = Directory.GetFiles(strFolderPath)
                Dim strFile As String = Nothing
                For Each strFile In files
                    File.Delete(strFile)
                Next

                Dim dirs As String() = Directory.GetDirectories(strFolderPath)
                Dim dir As String = Nothing
                For Each dir In dirs
                    Directory.Delete(dir, True)
                Next
                If blnDelFlg Then
                    Directory.Delete(strFolderPath, True)
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End If
        Return True
    End Function

    ''' <summary>
    ''' True only when every file directly in the folder has the extension, compared ignoring case,
    ''' so an empty folder also returns True. The folder's existence is not checked first, so a
    ''' missing one makes GetFiles throw to the caller.
    ''' </summary>
    Public Function funcBoolChkExtension(ByVal strFolderPath As String, ByVal strExtension As String) As Boolean
        Dim filename As String
        Dim array() As String

        'フォルダ内のファイル一覧を配列で取得する 
        array = Directory.GetFiles(strFolderPath)
        For Each filename In array
            '拡張子チェック 
            If String.Compare(Path.GetExtension(filename), strExtension, True) <> 0 Then
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Each option is applied only when non-empty, so the dialog defaults hold otherwise. Returns
    ''' the chosen path, or an empty string when the dialog closes without OK.
    ''' </summary>
    Public Shared Function funcStrOpenDialog(Optional ByVal strFloderName As String = "", Optional ByVal strTitle As String = "", Optional ByVal strFilter As String = "") As String
        'OpenFileDialogクラスのインスタンスを作成
        Dim ofd As OpenFileDialog = New OpenFileDialog()
        Dim strFilePath As String = String.Empty
        If Not String.IsNullOrEmpty(strFloderName) Then
            ofd.InitialDirectory = strFloderName
        End If
        'タイトルを設定する
        If Not String.IsNullOrEmpty(strTitle) Then
            ofd.Title = strTitle
        End If
        '[ファイルの種類]に表示選択肢を指定する
        If Not String.IsNullOrEmpty(strFilter) Then
            ofd.Filter = strFilter
        End If
        'ダイアログを表示する
        If ofd.ShowDialog() = DialogResult.OK Then
            strFilePath = ofd.FileName
        End If
        Return strFilePath
    End Function

    ''' <summary>
    ''' Returns every selected path, or an empty list on cancel, never Nothing.
    ''' </summary>
    Public Shared Function funcStrOpenDialogMulti(Optional ByVal strFloderName As String = "", Optional ByVal strTitle As String = "", Optional ByVal strFilter As String = "") As List(Of String)
        'OpenFileDialogクラスのインスタンスを作成
        Dim ofd As OpenFileDialog = New OpenFileDialog()
        Dim strFilePath As String = String.Empty
        Dim lstStr As New List(Of String)
        'タイトルを設定する
        If Not String.IsNullOrEmpty(strTitle) Then
            ofd.Title = strTitle
        End If
        ofd.Multiselect = True
        '[ファイルの種類]に表示選択肢を指定する
        If Not String.IsNullOrEmpty(strFilter) Then
            ofd.Filter = strFilter
        End If
        'ダイアログを表示する
        If ofd.ShowDialog() = DialogResult.OK Then
            For Each strBuf As String In ofd.FileNames
                lstStr.Add(strBuf)
            Next
        End If
        Return lstStr
    End Function

    ''' <summary>
    ''' Returns the chosen save path, or an empty string on cancel; the file name and filter are
    ''' applied only when given.
    ''' </summary>
    Public Shared Function funcStrSaveDialog(Optional ByVal strFloderName As String = "", Optional ByVal strFileName As String = "", Optional ByVal strTitle As String = "", Optional ByVal strFilter As String = "") As String
        'SaveFileDialogクラスのインスタンスを作成
        Dim sfd As SaveFileDialog = New SaveFileDialog()
        Dim strFilePath As String = String.Empty

        'タイトルを設定する
        If Not String.IsNullOrEmpty(strTitle) Then
            sfd.Title = strTitle
        End If
        If Not String.IsNullOrEmpty(strFileName) Then
            sfd.FileName = strFileName
        End If
        '[ファイルの種類]に表示選択肢を指定する
        If Not String.IsNullOrEmpty(strFilter) Then
            sfd.Filter = strFilter
        End If
        'ダイアログを表示する()
        If sfd.ShowDialog() = DialogResult.OK Then
            strFilePath = sfd.FileName
        End If

        Return strFilePath
    End Function

    ''' <summary>
    ''' Returns Nothing for a missing folder, otherwise an array of top-level file paths that may be
    ''' empty, so callers check for Nothing before looping.
    ''' </summary>
    Public Function funcListGetAllFile(ByVal strFolderPath As String) As String()
        Dim fileEntries As String()
        If Directory.Exists(strFolderPath) Then
            Try
                fileEntries = Directory.GetFiles(strFolderPath)
            Catch ex As Exception
                Throw ex
            End Try
        Else
            Return Nothing
        End If
        Return fileEntries
    End Function

    ''' <summary>
    ''' Overwrites any existing target file; errors reach the caller.
    ''' </summary>
    Public Sub funcCopyFile(ByVal strFilePathFrom As String, ByVal strFilePathTo As String)
        Try
            File.Copy(strFilePathFrom, strFilePathTo, True)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' A read-only file counts as locked. Otherwise the file is opened for read and write with no
    ''' sharing, and an IOException from a file held elsewhere makes the result True. Only
    ''' IOException is caught, so other errors such as denied access reach the caller. A missing
    ''' file returns False.
    ''' </summary>
    Public Shared Function isFileLocked(ByVal filePath As String) As Boolean
        Dim stream As FileStream = Nothing
        Try
            If (File.Exists(filePath) = True) Then
                Dim fs As New FileInfo(filePath)
                If fs.IsReadOnly Then
                    Return True
                End If
                stream = fs.Open(FileMode.Open, FileAccess.ReadWrite, FileShare.None)
            Else
                ' ファイルが存在しない場合はロックされていない  
                Return False
            End If

        Catch ex As IOException
            ' ファイルが他からロック中で開けなかった場合もここに来る  
            Return True

        Finally
            ' Runs on every exit, including the returns inside the Try, so the test handle does
            ' not itself keep the file locked.
            If stream IsNot Nothing Then
                stream.Close()
            End If
        End Try
        Return False
    End Function

End Class
