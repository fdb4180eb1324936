' Keeps a bounded in-memory history of log messages, filtered by type through a configuration
' section, optionally appends each accepted entry to a text file, and raises an event for it. It
' also writes standalone error text files with unique names. SetConfig must run first, because
' AddLog records nothing while no configuration section is set. For each accepted message, AddLog
' truncates it, numbers it, stores it, trims the oldest entries, writes it to the file and then
' raises LogAdded. File writes are serialized by locking on the instance, and any exception during
' writing is silently ignored.
Option Strict On
Option Explicit On

Imports System.IO
Imports System.Text

Public Class CLog

#Region "イベント"

    ''' <summary>ログデータが追加されたときのイベント</summary>
    ''' <param name="e">ログのデータ関連情報</param>
    Public Event LogAdded(ByVal sender As Object, ByVal e As LogEventArgs)

    ''' <summary>
    ''' Raises LogAdded synchronously on the caller's thread. AddLog calls it only after the entry
    ''' is stored and written, so handlers can rely on both. Overriding lets a subclass intercept
    ''' every added entry.
    ''' </summary>
    Protected Overridable Sub OnLogAdded(ByVal e As LogEventArgs)
        RaiseEvent LogAdded(Me, e)
    End Sub

#End Region

#Region "定数"

    ''' <summary>
    ''' Once the list holds this many entries, each further addition drops the oldest entry.
    ''' </summary>
    Private Const LOG_MAX_COUNT As Integer = 1000          '最大保持可能数
    ''' <summary>
    ''' A 150-character message becomes its first 97 characters plus "...", for exactly 100
    ''' characters.
    ''' </summary>
    Private Const MESSAGE_MAX_LENGTH As Integer = 100      'メッセージ最大数(これを超える場合...に置き換える)
    Private Const ERROR_FOLDER_NAME As String = "Error"    'エラーファイル保存フォルダ名

#End Region

#Region "変数宣言"

    'コンフィグ
    Private mConfigLog As CConfig.CSectionLog = Nothing

    'ログファイル関連
    Private mLogFilePath As String = ""                              'ログ保存ファイルパス
    ''' <summary>
    ''' UTF-8 is used until SetConfig replaces it from the configuration.
    ''' </summary>
    Private mLogFileEncoding As Encoding = Common.GetEncoding("UTF-8")     'ログ保存文字エンコード

    'ログデータ
    Private mLogMaxCount As Integer = LOG_MAX_COUNT    '保持可能数
    Private mMessageMaxLength As Integer = MESSAGE_MAX_LENGTH   'メッセージ最大数(これを超える場合...に置き換える)

    'エラーファイル関連
    Private mErrorFolderPath As String = Common.GetFullPath(ERROR_FOLDER_NAME)            'エラーファイル保存フォルダパス
    ''' <summary>
    ''' Nothing shown changes this encoding or the error folder path, so SetConfig does not affect
    ''' error files.
    ''' </summary>
    Private mErrorFileEncoding As Encoding = Common.GetEncoding("UTF-8")    'エラーファイル保存文字エンコード

#End Region

#Region "列挙定数"

    ''' <summary>ログタイプ</summary>
    Public Enum ELogType
        Application         'アプリケーション
        [Error]             'エラー
        File                'ファイル
        Value               '値
        Operation           '操作
        Output              '出力
        NetworkNormal       'ネットワーク(正常)
        NetworkOperation    'ネットワーク(操作)

    End Enum


#End Region


#Region "クラス"

    ''' <summary>ログデータ</summary>
    Public Class CLogData

        'プロパティ変数
        Private mNo As Integer      '№
        Private mDateTime As Date   '日時
        Private mMessage As String  'メッセージ

        ''' <summary>№</summary>
        Public ReadOnly Property No() As Integer
            Get
                Return Me.mNo
            End Get
        End Property

        ''' <summary>日時</summary>
        Public ReadOnly Property DateTime() As Date
            Get
                Return Me.mDateTime
            End Get
        End Property

        ''' <summary>メッセージ</summary>
        Public ReadOnly Property Message() As String
            Get
                Return Me.mMessage
            End Get
        End Property

        ''' <summary>ログデータ作成</summary>
        Public Sub New(ByVal no As Integer, _
                       ByVal dateTime As Date, _
                       ByVal message As String _
            )

            ' Entries are immutable after construction, so the list and event handlers share the
            ' same instance safely.
            Me.mNo = no
            Me.mDateTime = dateTime
            Me.mMessage = message

        End Sub
    End Class

    ''' <summary>ログイベント用クラス</summary>
    Public Class LogEventArgs
        Inherits EventArgs

        'プロパティ変数
        Private mLogData As CLogData

        ''' <summary>№</summary>
        Public ReadOnly Property No() As Integer
            Get
                ' All properties read through to the wrapped entry, which is the same object
                ' stored in the history list.
                Return Me.mLogData.No
            End Get
        End Property

        ''' <summary>日時</summary>
        Public ReadOnly Property [DateTime]() As Date
            Get
                Return Me.mLogData.DateTime
            End Get
        End Property

        ''' <summary>メッセージ</summary>
        Public ReadOnly Property Message() As String
            Get
                Return Me.mLogData.Message
            End Get
        End Property

        ''' <summary>ログイベント情報作成</summary>
        Public Sub New(ByVal logData As CLogData)
            Me.mLogData = logData
        End Sub
    End Class

#End Region


#Region "変数定義"

    'ログデータ
    Private mLogList As New List(Of CLogData) 'ログデータリスト

    'ログ№
    Private mLogNo As Integer = 0

#End Region

#Region "初期設定関数"

    ''' <summary>コンフィグ情報設定</summary>
    Public Sub SetConfig(ByVal config As CConfig)
        ' Replacing the section also changes which log types AddLog accepts and whether entries go
        ' to the file.
        Me.mConfigLog = config.Log

        'ログファイル関連設定
        Me.mLogFilePath = Common.GetFullPath(Common.GetSafeFileName(Me.mConfigLog.LogFileName))    'ログファイルパス
        Me.mLogFileEncoding = Common.GetEncoding(Me.mConfigLog.LogFileEncoding)             'ログファイルエンコード
    End Sub

#End Region

#Region "ログデータ整理"

    ''' <summary>ログクリア</summary>
    Public Sub ClearLog()
        ' Only the list is emptied. The running number in mLogNo keeps increasing, so numbers are
        ' never reused after a clear.
        Me.mLogList.Clear()
    End Sub


#End Region

#Region "ログデータ追加"

    ''' <summary>ログデータ追加</summary>
    Public Sub AddLog(ByVal message As String, ByVal logType As ELogType)

        'コンフィグログ未設定なら終了
        If Me.mConfigLog Is Nothing Then Exit Sub

        '追加するログタイプが有効でなければ終了
        With Me.mConfigLog
            ' Each type is gated by its own flag. NetworkOperation needs both the network flag and
            ' the operation flag. A value matching no case passes unfiltered because there is no
            ' Case Else.
            Select Case logType
                Case ELogType.Application
                    If Not .UseApplicationLog Then Exit Sub
                Case ELogType.Error
                    If Not .UseErrorLog Then Exit Sub
                Case ELogType.File
                    If Not .UseFileLog Then Exit Sub
                Case ELogType.Value
                    If Not .UseValueLog Then Exit Sub
                Case ELogType.Operation
                    If Not .UseOperationLog Then Exit Sub
                Case ELogType.Output
                    If Not .UseOutputLog Then Exit Sub
                Case ELogType.NetworkNormal
                    If Not .UseNetworkLog Then Exit Sub
                Case ELogType.NetworkOperation
                    If Not .UseNetworkLog Then Exit Sub
                    If Not .UseOperationLog Then Exit Sub
            End Select
        End With

        'メッセージフィルタ（文字数確認）
        If message.Length > Me.mMessageMaxLength Then
            ' The cut keeps room for the three-character ellipsis, so the result never exceeds the
            ' maximum length.
            message = message.Substring(0, Me.mMessageMaxLength - 3) & "..."
        End If

        'ログ№
        Me.mLogNo += 1

        '日時
        Dim nowDate As Date = Date.Now

        '追加
        Dim logData As New CLogData(Me.mLogNo, nowDate, message)
        ' The number is assigned before any trimming, so numbers stay in order even as old entries
        ' are removed.
        Me.mLogList.Add(logData)

        '最大数を超えたら先頭から削除
        While Me.mLogList.Count > Me.mLogMaxCount
            ' Index 0 is always the oldest entry because entries are only appended at the end.
            Me.mLogList.RemoveAt(0)
        End While

        'ログファイル
        If Me.mConfigLog.LogFileFlag Then
            '追加
            Me.AppendLogFile(logData)
        End If

        '追加されたことを知らせるイベント
        Me.OnLogAdded(New LogEventArgs(logData))

    End Sub

    ''' <summary>ログファイル追加</summary>
    Private Sub AppendLogFile(ByVal logData As CLogData)

        'ファイル名設定されていない場合
        Dim logFilePath As String = Me.mLogFilePath
        ' The path stays empty until SetConfig has set it, so file logging is skipped before
        ' configuration even if the flag is on.
        If logFilePath.Length = 0 Then Exit Sub

        SyncLock Me

            'フォルダ作成
            Dim folderPath As String = IO.Path.GetDirectoryName(logFilePath)
            ' The folder is created only when the path includes a folder part.
            If folderPath.Length > 0 Then
                If Not My.Computer.FileSystem.DirectoryExists(folderPath) Then
                    My.Computer.FileSystem.CreateDirectory(folderPath)
                End If
            End If

            '追加書き込み
            Try
                Using sr As New IO.StreamWriter(logFilePath, True, Me.mLogFileEncoding)
                    ' Each line is "date,message". The date uses its default string form, and the
                    ' message is written as is.
                    sr.WriteLine(String.Format("{1}{0}{2}", ",", logData.DateTime, logData.Message))
                End Using
            Catch ex As Exception
                'エラーが起きたらとばす
            End Try

        End SyncLock

    End Sub

#End Region

#Region "エラーファイル作成"

    ''' <summary>エラーファイル保存</summary>
    Public Sub WriteErrorFile(ByVal text As String)

        'ファイル名重複排除しながら作成
        Dim msg As String = Me.mErrorFolderPath & "\"
        Dim msgDateTime As String = "Error_"
        ' An example name is Error_20240101-120000.txt, with the time taken to the second.
        Dim msgDateTimeFull As String = msgDateTime & Now.ToString("yyyyMMdd-HHmmss")
        Dim errorFilePath As String = msg & msgDateTimeFull & ".txt"
        Dim num As Integer = 0

        ' Choosing the name and creating the file happen inside one lock, so two calls on this
        ' instance cannot pick the same name.
        SyncLock Me

            'ファイルが存在している場合
            While My.Computer.FileSystem.FileExists(errorFilePath)
                '重複しないファイル名に
                num += 1
                ' A second error within the same second gets a _1 suffix, a third gets _2, and so
                ' on until an unused name is found.
                errorFilePath = msg & msgDateTimeFull & "_" & num.ToString & ".txt"
            End While

            'フォルダ作成
            Dim folderPath As String = IO.Path.GetDirectoryName(errorFilePath)
            If folderPath.Length > 0 Then
                If Not My.Computer.FileSystem.DirectoryExists(folderPath) Then
                    My.Computer.FileSystem.CreateDirectory(folderPath)
                End If
            End If

            'ファイル作成
            Try
                ' Overwrite mode is used, but the name was just checked to be unused, so in
                ' practice a new file is created.
                Using st As New IO.StreamWriter(errorFilePath, False, Me.mErrorFileEncoding)

                    'ファイル書き込み
                    st.WriteLine(text)

                End Using
            Catch ex As Exception
                'エラーが起きたらとばす
            End Try
        End SyncLock
    End Sub

#End Region

End Class
