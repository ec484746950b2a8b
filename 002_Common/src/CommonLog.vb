Imports System.IO

''' <summary>
''' ログ出力（log4net）
''' 設定ファイル log4net.config（プログラムフォルダ）を最初の使用時に一度だけ読み込む。
''' </summary>
Public Class CommonLog

    ''' <summary>
    ''' Loggers.Out() と同じロガーを返す（CommonLog.Out.Info の呼び出し用）。
    ''' </summary>
    Public Shared Function Out() As log4net.ILog
        ' Hands out one log4net logger shared by the whole program. Loggers.Out creates it lazily
        ' under a lock, first loading log4net.config from the program folder when that file
        ' exists, and CommonLog.Out forwards to it.
        Return Loggers.Out()
    End Function

    ''' <summary>
    ''' ロガー取得クラス
    ''' </summary>
    Public Class Loggers

        Private Shared ReadOnly objLock As New Object
        Private Shared objLogger As log4net.ILog = Nothing

        ''' <summary>
        ''' ロガー（ComCConstNORREZA.C_LOG_INFO の名前）を返す。
        ''' 初回呼び出し時に log4net.config があれば設定を読み込む。
        ''' </summary>
        Public Shared Function Out() As log4net.ILog
            ' Double-checked locking: the outer test skips the lock once the logger exists, and
            ' the inner test stops two first callers from configuring twice.
            If objLogger Is Nothing Then
                SyncLock objLock
                    If objLogger Is Nothing Then
                        ' Configuration and logger lookup both use this assembly's repository, so
                        ' they must name the same assembly.
                        Dim asmCommon As System.Reflection.Assembly = GetType(CommonLog).Assembly
                        Dim repository As log4net.Repository.ILoggerRepository = log4net.LogManager.GetRepository(asmCommon)
                        Dim strConfig As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, ComCConstNORREZA.C_LOG_SET_NAME)
                        ' Without the file, the repository stays unconfigured and the returned
                        ' logger has no configured output.
                        If File.Exists(strConfig) Then
                            log4net.Config.XmlConfigurator.Configure(repository, New FileInfo(strConfig))
                        End If
                        objLogger = log4net.LogManager.GetLogger(asmCommon, ComCConstNORREZA.C_LOG_INFO)
                    End If
                End SyncLock
            End If
            Return objLogger
        End Function

    End Class

End Class
