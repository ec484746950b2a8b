Imports System.Data.SQLite

''' <summary>
''' SQLiteデータベース（マスタDB）アクセス
''' New でDBファイルのパスを受け取り、subOpenDB で接続、subCloseDB で切断する。
''' </summary>
Public Class SQLiteDBHelper

    ''' <summary>DBファイルのパス</summary>
    Private strDbFilePath As String
    ''' <summary>接続</summary>
    Private sqlConnection As SQLiteConnection = Nothing
    ''' <summary>subExecuteReader で渡したリーダー（subCloseDB で閉じる）</summary>
    Private sqlReader As SQLiteDataReader = Nothing

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="strFilePath">DBファイルのパス（P_strDataPath &amp; P_strDbName）</param>
    Public Sub New(ByVal strFilePath As String)
        ' Only the path is stored here; no connection exists until subOpenDB.
        strDbFilePath = strFilePath
    End Sub

    ''' <summary>
    ''' DB接続
    ''' DBファイルが無い場合は新しいファイルを作らずに例外とする。
    ''' </summary>
    Public Sub subOpenDB()
        CommonLog.Loggers.Out().Info("subOpenDB() start " & strDbFilePath)
        ' The connection object is built once and reused, so calling subOpenDB again only reopens
        ' it if it is not open.
        If sqlConnection Is Nothing Then
            Dim builder As New SQLiteConnectionStringBuilder()
            builder.DataSource = strDbFilePath
            ' With FailIfMissing, Open throws when the file is absent instead of creating an empty
            ' database there.
            builder.FailIfMissing = True
            sqlConnection = New SQLiteConnection(builder.ToString())
        End If
        If sqlConnection.State <> ConnectionState.Open Then
            sqlConnection.Open()
        End If
        CommonLog.Loggers.Out().Info("subOpenDB() end")
    End Sub

    ''' <summary>
    ''' DB切断（開いているリーダーも閉じる）
    ''' </summary>
    Public Sub subCloseDB()
        CommonLog.Loggers.Out().Info("subCloseDB() start")
        ' The reader from subExecuteReader is closed before the connection it reads from.
        If sqlReader IsNot Nothing Then
            If Not sqlReader.IsClosed Then
                sqlReader.Close()
            End If
            sqlReader = Nothing
        End If
        If sqlConnection IsNot Nothing Then
            ' The field is cleared after Dispose, so the next subOpenDB builds a fresh connection
            ' from strDbFilePath.
            sqlConnection.Close()
            sqlConnection.Dispose()
            sqlConnection = Nothing
        End If
        CommonLog.Loggers.Out().Info("subCloseDB() end")
    End Sub

    ''' <summary>
    ''' SQLを実行し、結果を呼び出し元のデータテーブルに追加する。
    ''' 列は名前で対応させる。テーブルに無い列は追加される（型付きテーブルは同名の列に入る）。
    ''' </summary>
    ''' <param name="strSql">SQL文</param>
    ''' <param name="sqlParams">パラメータ（Nothing 可）</param>
    ''' <param name="dtbResult">結果を入れるデータテーブル</param>
    Public Sub subExecuteDataTable(ByVal strSql As String, ByVal sqlParams As SQLiteParameter(), ByVal dtbResult As DataTable)
        CommonLog.Loggers.Out().Info("subExecuteDataTable(String,SQLiteParameter(),DataTable) start")
        ' The command uses sqlConnection, so subOpenDB must come first. The command and adapter
        ' are disposed here, while the connection stays open for later calls.
        Using sqlCommand As SQLiteCommand = funcCreateCommand(strSql, sqlParams)
            Using sqlAdapter As New SQLiteDataAdapter(sqlCommand)
                sqlAdapter.Fill(dtbResult)
            End Using
        End Using
        ' Rows.Count is the table's total, including any rows that were already in dtbResult
        ' before this Fill.
        CommonLog.Loggers.Out().Info("subExecuteDataTable(String,SQLiteParameter(),DataTable) end Rows=" & dtbResult.Rows.Count)
    End Sub

    ''' <summary>
    ''' SQLを実行し、リーダーを返す。リーダーは subCloseDB まで読める。
    ''' </summary>
    ''' <param name="strSql">SQL文</param>
    ''' <param name="sqlParams">パラメータ（Nothing 可）</param>
    ''' <param name="sqlDataReader">結果のリーダー</param>
    Public Sub subExecuteReader(ByVal strSql As String, ByVal sqlParams As SQLiteParameter(), ByRef sqlDataReader As SQLiteDataReader)
        CommonLog.Loggers.Out().Info("subExecuteReader(String,SQLiteParameter(),SQLiteDataReader) start")
        Dim sqlCommand As SQLiteCommand = funcCreateCommand(strSql, sqlParams)
        ' The reader is kept in the field so subCloseDB can close it; the field holds only the
        ' latest reader. The connection must stay open until the caller has finished reading.
        sqlReader = sqlCommand.ExecuteReader()
        sqlDataReader = sqlReader
        CommonLog.Loggers.Out().Info("subExecuteReader(String,SQLiteParameter(),SQLiteDataReader) end")
    End Sub

    ''' <summary>
    ''' 接続済みのコマンドを作成し、パラメータを設定する。
    ''' </summary>
    Private Function funcCreateCommand(ByVal strSql As String, ByVal sqlParams As SQLiteParameter()) As SQLiteCommand
        ' The command is bound to whatever sqlConnection is now, so it needs an open connection
        ' from subOpenDB.
        Dim sqlCommand As New SQLiteCommand(strSql, sqlConnection)
        ' When sqlParams is Nothing, the SQL runs with no parameters.
        If sqlParams IsNot Nothing Then
            sqlCommand.Parameters.AddRange(sqlParams)
        End If
        Return sqlCommand
    End Function

End Class
