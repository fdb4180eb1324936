''' <summary>
''' アプリケーション全体の状態 (設定、フォームの設定、ログ)
''' </summary>
Public Class CApp

    Private Const CONFIG_FILE_NAME As String = "config.xml"
    Private Const FORM_SETTINGS_FILE_NAME As String = "form_settings.xml"

    ''' <summary>
    ''' Config exists from construction, but FormSettings and Log stay Nothing until Start runs, so
    ''' any call that reaches them must come after Start.
    ''' </summary>
    Public Config As New CConfig
    Public FormSettings As CFormSettings
    Public Log As CLog

    Private WithEvents mFontNameListThread As CFontNameListThread

    Public ReadOnly Property ProductName() As String
        Get
            Return My.Application.Info.ProductName
        End Get
    End Property

    Public Function GetConfigFilePath() As String
        Return System.IO.Path.Combine(My.Application.Info.DirectoryPath, CONFIG_FILE_NAME)
    End Function

    Public Function GetFormSettingsFilePath() As String
        Return System.IO.Path.Combine(My.Application.Info.DirectoryPath, FORM_SETTINGS_FILE_NAME)
    End Function

    ''' <summary>ログ追加 (ワーカースレッドからも呼ばれる)</summary>
    Public Sub AddLog(ByVal message As String, ByVal logType As CLog.ELogType)
        ' No lock held here: LogAdded's handler waits for the screen thread, which logs too.
        Me.Log.AddLog(message, logType)
    End Sub

    ''' <summary>アプリケーション開始</summary>
    Public Sub Start()
        ' 保存されるパスはアプリケーションフォルダからの相対パス
        System.IO.Directory.SetCurrentDirectory(My.Application.Info.DirectoryPath)
        Me.Log = New CLog

        ' Log is created before the config file is read, and it receives the config only after
        ' loading, so it gets the loaded values rather than the defaults.
        Me.Config.LoadFile(Me.GetConfigFilePath())
        Me.Log.SetConfig(Me.Config)

        ' FormSettings is built from the loaded Config, so this step has to follow LoadFile.
        Me.FormSettings = New CFormSettings(Me.Config)
        Me.FormSettings.LoadFile(Me.GetFormSettingsFilePath())

        ' Started last, because the Completed handler writes into FormSettings, which must already
        ' exist.
        Me.mFontNameListThread = New CFontNameListThread
        Me.mFontNameListThread.Start()
    End Sub

    ''' <summary>起動時に開くイベントデータ</summary>
    Public Function StartupEventData() As CEventData
        Dim filePath As String
        ' The path comes from the recent-file list or from a fixed configured path, depending on
        ' the startup setting.
        If Me.Config.AppStart.ReadLastEventDataFile Then
            filePath = Me.FormSettings.RecentFileManager.LastFilePath
        Else
            filePath = Me.Config.AppStart.EventDataFilePath
        End If

        ' An empty path, a missing file or a load exception all fall through to a new blank event
        ' data, and only a load exception is logged.
        If filePath.Length > 0 AndAlso My.Computer.FileSystem.FileExists(filePath) Then
            Try
                Dim eventData As New CEventData
                eventData.LoadFile(filePath)
                Return eventData
            Catch ex As Exception
                Me.AddLog(String.Format("ファイルの読み込みに失敗しました ""{0}""", System.IO.Path.GetFileName(filePath)), CLog.ELogType.Error)
            End Try
        End If

        Return CEventData.NewEventData()
    End Function

    ''' <summary>設定ファイルの保存</summary>
    Public Sub SaveConfigFile(ByVal showErrorMessage As Boolean)
        Try
            Me.Config.SaveFile(Me.GetConfigFilePath())
        Catch ex As Exception
            Me.AddLog(String.Format("ファイルの保存に失敗しました ""{0}""", CONFIG_FILE_NAME), CLog.ELogType.Error)
            ' Stop passes False, so a save failure at exit is only logged and no dialog is shown.
            If showErrorMessage Then
                MessageBox.Show(ex.Message, Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>アプリケーション終了</summary>
    Public Sub [Stop]()
        ' Both settings files are saved before the font thread is stopped.
        Me.SaveConfigFile(False)
        Me.FormSettings.SaveFile(Me.GetFormSettingsFilePath())
        Me.mFontNameListThread.Stop()
    End Sub

    Private Sub mFontNameListThread_Completed(ByVal sender As Object, ByVal e As EventArgs) Handles mFontNameListThread.Completed
        Me.FormSettings.FontNameList = Me.mFontNameListThread.FontNameList
    End Sub

End Class
