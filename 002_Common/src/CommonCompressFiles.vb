Imports System.IO
Imports System.IO.Compression

''' <summary>
''' シャイファイル（.shai）の圧縮・解凍
''' .shai はフォルダ内の申告XMLファイルをまとめたzipファイル。
''' </summary>
Public Class CommonCompressFiles

    ''' <summary>
    ''' Both methods are Shared, so no instance is needed to call them.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' フォルダ内のファイルをzipファイルに圧縮する。既に同名のzipファイルがあれば置き換える。
    ''' </summary>
    ''' <param name="strSourceFolder">圧縮するフォルダ</param>
    ''' <param name="strZipFilePath">作成するzipファイルのパス</param>
    Public Shared Sub subCompressed(ByVal strSourceFolder As String, ByVal strZipFilePath As String)
        CommonLog.Loggers.Out().Info("subCompressed(String,String) start " & strSourceFolder & " -> " & strZipFilePath)
        '保存ダイアログで上書きを確認済みのため、既存ファイルは削除する
        If File.Exists(strZipFilePath) Then
            ' ZipFile.CreateFromDirectory throws if the target file already exists, so the old
            ' file has to be removed first.
            File.Delete(strZipFilePath)
        End If
        ZipFile.CreateFromDirectory(strSourceFolder, strZipFilePath, CompressionLevel.Optimal, False)
        CommonLog.Loggers.Out().Info("subCompressed(String,String) end")
    End Sub

    ''' <summary>
    ''' zipファイルをフォルダに解凍する。同名のファイルがあれば上書きする。
    ''' </summary>
    ''' <param name="strDestFolder">解凍先フォルダ</param>
    ''' <param name="strZipFilePath">zipファイルのパス</param>
    Public Shared Sub subUnCompressed(ByVal strDestFolder As String, ByVal strZipFilePath As String)
        CommonLog.Loggers.Out().Info("subUnCompressed(String,String) start " & strZipFilePath & " -> " & strDestFolder)
        ' Creates the destination folder and any parent folders that do not exist yet. An existing
        ' folder is left as it is.
        Directory.CreateDirectory(strDestFolder)
        ' Using closes the archive even when an extraction throws, which releases the zip file.
        Using archive As ZipArchive = ZipFile.OpenRead(strZipFilePath)
            For Each entry As ZipArchiveEntry In archive.Entries
                Dim strDestPath As String = Path.Combine(strDestFolder, entry.FullName)
                ' Folder entries have an empty Name because their FullName ends with a slash. Each
                ' one becomes an empty folder.
                If String.IsNullOrEmpty(entry.Name) Then
                    'フォルダのエントリ
                    Directory.CreateDirectory(strDestPath)
                Else
                    ' ExtractToFile does not create folders, so the entry's parent folder is
                    ' created first; for example, entry sub/a.xml needs the folder dest\sub.
                    Directory.CreateDirectory(Path.GetDirectoryName(strDestPath))
                    ' True overwrites a file of the same name already in the destination. Files in
                    ' the destination that are not in the zip are left in place.
                    entry.ExtractToFile(strDestPath, True)
                End If
            Next
        End Using
        CommonLog.Loggers.Out().Info("subUnCompressed(String,String) end")
    End Sub

End Class
