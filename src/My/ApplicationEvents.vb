Namespace My

    Partial Friend Class MyApplication

        ''' <summary>処理されなかった例外をエラーファイルに保存し、ログに出して処理を続ける</summary>
        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            ' The error file gets the full text with the stack trace. The log line gets only the
            ' message.
            App.Log.WriteErrorFile(e.Exception.ToString())
            App.AddLog(e.Exception.Message, CLog.ELogType.Error)
            e.ExitApplication = False
        End Sub

    End Class

End Namespace
