''/ <summary>
''/ メインフォーム
''/ </summary>
Public Class frmMain

#Region "イベント"

    ''/ <summary>
    ''/ ホットキーが押された時のイベント
    ''/ </summary>
    Public Event HotKeyPress(ByVal sender As Object, ByVal e As HotKeyEventArgs)

    ''' <summary>
    ''' Raises HotKeyPress for the form's subscribers. A handler can set e.Cancel to True, and
    ''' WndProc then returns without passing the hotkey message on to the base class.
    ''' </summary>
    Protected Overridable Sub OnHotKeyPress(ByVal e As HotKeyEventArgs)
        RaiseEvent HotKeyPress(Me, e)
    End Sub

#End Region

#Region "変数"

    ''/ <summary>
    ''/ 設定
    ''/ </summary>
    Private mConfig As CConfig

    ''/ <summary>
    ''/ イベントデータ
    ''/ </summary>
    Private mEventData As CEventData

    ''/ <summary>
    ''/ プレイヤー管理
    ''/ </summary>
    Private WithEvents mPlayerManager As CPlayerManager

    ''/ <summary>
    ''/ メッセージネットワークスレッド
    ''/ </summary>
    Private WithEvents mMessageNetworkThread As MessageNetwork.CMessageNetworkThread

    ''/ <summary>
    ''/ 出力スレッド
    ''/ </summary>
    Private WithEvents mOutputThread As COutputThread

    ''/ <summary>
    ''/ ログ
    ''/ </summary>
    Private WithEvents mLog As CLog

    ''/ <summary>
    ''/ フォームのタイトル
    ''/ </summary>
    Private mFormTitle As String = ""

    ''/ <summary>
    ''/ イベントデータのタイトル
    ''/ </summary>
    Private mEventTitle As String = ""

    ''/ <summary>
    ''/ メニューアイテムの管理
    ''/ </summary>
    Private WithEvents mMenuItemManager As CMenuItemManager

    ''/ <summary>
    ''/ ホットキーの管理
    ''/ </summary>
    Private WithEvents mHotKeyManager As CHotKeyManager

    ''/ <summary>
    ''/ ネットワークのロック
    ''/ </summary>
    Private mNetworkLock As Boolean = False

#End Region

#Region "プロパティ"

    ''/ <summary>
    ''/ フォームのタイトル
    ''/ </summary>
    Public Property FormTitle() As String
        Get
            Return Me.mFormTitle
        End Get
        Set(ByVal Value As String)
            ' Returns early when the value is unchanged, which saves a needless update of the
            ' window caption.
            If Me.mFormTitle = Value Then Exit Property
            Me.mFormTitle = Value
            ' The caption is EventTitle followed directly by FormTitle, with no separator added.
            ' For example, EventTitle "Cup" and FormTitle " - Board" give "Cup - Board".
            ' EventTitle builds the caption in the same way, so the order does not depend on which
            ' property was set last.
            Me.Text = String.Format("{0}{1}", Me.mEventTitle, Me.mFormTitle)
        End Set
    End Property

    ''/ <summary>
    ''/ イベントデータのタイトル
    ''/ </summary>
    Public Property EventTitle() As String
        Get
            Return Me.mEventTitle
        End Get
        Set(ByVal Value As String)
            If Me.mEventTitle = Value Then Exit Property
            Me.mEventTitle = Value
            Me.Text = String.Format("{0}{1}", Me.mEventTitle, Me.mFormTitle)
        End Set
    End Property

    ''/ <summary>
    ''/ イベントデータ
    ''/ </summary>
    Public ReadOnly Property EventData() As CEventData
        Get
            ' Returns the current instance. miFNewFile and miTEditEventData replace it with a new
            ' object, so callers should read it again after those actions instead of keeping a
            ' reference.
            Return Me.mEventData
        End Get
    End Property

    ''/ <summary>
    ''/ メニューアイテムの管理
    ''/ </summary>
    Public ReadOnly Property MenuItemManager() As CMenuItemManager
        Get
            Return Me.mMenuItemManager
        End Get
    End Property

    ''/ <summary>
    ''/ ホットキーの管理
    ''/ </summary>
    Public ReadOnly Property HotKeyManager() As CHotKeyManager
        Get
            Return Me.mHotKeyManager
        End Get
    End Property

#End Region

#Region "フォームイベント"

    ''' <summary>
    ''' Each member built here depends on one made earlier. mEventData must exist before
    ''' mPlayerManager is taken from it, and mConfig must exist before the threads and the hotkey
    ''' manager use it. ApplyAll runs last because it reads every one of these members.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'アプリケーション開始
        Call App.Start()

        'フォームの設定を適用
        Call App.FormSettings.SetFormSettings(Me)

        'メンバの作成
        mConfig = App.Config
        ' The event data opened at startup supplies the player manager. It is also the first entry
        ' passed to the recent-file list.
        mEventData = App.StartupEventData()
        Me.mPlayerManager = Me.mEventData.PlayerManager
        Call App.FormSettings.RecentFileManager.AddRecentFile(Me.mEventData.FilePath)
        ' The network thread and the output thread both get the same config object and st. Load
        ' only constructs the threads, and Me_Shown starts them.
        Me.mMessageNetworkThread = New MessageNetwork.CMessageNetworkThread(mConfig, st)
        Me.mOutputThread = New COutputThread(mConfig, st)
        Me.mLog = App.Log
        Me.mMenuItemManager = New CMenuItemManager(Me, miFRecentFiles, miOperation, miVisible, miTool)
        ' The hotkey flag goes into the constructor here. ApplyConfig also copies the same flag
        ' into the Enabled property, so both places read the same setting.
        Me.mHotKeyManager = New CHotKeyManager(Me, mConfig.Safety.HotKeyFlag)

        'メンバの設定
        Me.timChecker.Enabled = True

        'すべて適用
        Call ApplyAll()
    End Sub

    ''' <summary>
    ''' The worker threads start only after the form is first shown. By then Load has run ApplyAll,
    ''' so the output item list and the network config are already in place.
    ''' </summary>
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        'メッセージネットワークの開始
        Call Me.mMessageNetworkThread.Start()

        '出力スレッドの開始
        Call Me.mOutputThread.Start()
    End Sub

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' WM_HOTKEY is the standard Windows message posted to this window when a key combination
        ' registered for it is pressed.
        Const WM_HOTKEY As Integer = &H312  'ホットキーの処理 参考:https://msdn.microsoft.com/ja-jp/library/cc364807.aspx
        Select Case m.Msg
            Case WM_HOTKEY  'ホットキーが押された場合
                ' For WM_HOTKEY, WParam holds the identifier the hotkey was registered with.
                ' HotKeyEventArgs receives it as an Integer.
                Dim e As New HotKeyEventArgs(m.WParam.ToInt32)
                Call OnHotKeyPress(e)
                ' A cancelled hotkey stops here, and the default window procedure never sees the
                ' message.
                If e.Cancel = True Then Return
        End Select

        ' Every other message reaches this line, as does any hotkey message that was not
        ' cancelled.
        MyBase.WndProc(m)   '他のメッセージはそのまま処理を続ける
    End Sub

    ''/ <summary>
    ''/ フォームを閉じる時のイベント
    ''/ </summary>
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Unsaved changes are checked before the close reason, so any kind of close asks about
        ' saving first. Once that question is answered and the close is not cancelled, Exit Sub
        ' skips the separate exit confirmation.
        If Me.mEventData.IsChanged = True Then  'イベントデータが変更されている場合
            If Me.ConfirmSaveMessageBox() = System.Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
            End If
            Exit Sub
        End If

        '終了確認する場合
        Select Case e.CloseReason
            ' Only a close started by the user can show the exit confirmation. Other close reasons
            ' end the form without asking.
            Case System.Windows.Forms.CloseReason.UserClosing    'ボタンまたはAlt+F4で終了する場合
                If Me.mConfig.AppEnd.ShowExitMessage = True Then
                    Using editMode As New CEditMode(Me)
                        Dim message As String = String.Format("{0}を終了しますか？", App.ProductName)
                        Dim result As System.Windows.Forms.DialogResult
                        ' Button2, which is Cancel, is the default button, so pressing Enter by
                        ' accident does not close the application.
                        result = MessageBox.Show(Me, message, App.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                        If result = Windows.Forms.DialogResult.OK Then
                            ' Leaving the handler with e.Cancel still False lets the close go
                            ' ahead.
                            Exit Sub
                        End If
                        e.Cancel = True
                    End Using
                End If
        End Select

    End Sub

    ''/ <summary>
    ''/ フォームを閉じたイベント
    ''/ </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'ログをバインドしている場合
        If Not (Me.mLog Is Nothing) Then
            ' Setting a WithEvents field to Nothing removes its Handles bindings. After this,
            ' mLog_LogAdded no longer writes to the status label of a form that is closing.
            Me.mLog = Nothing   'バインドを解除
        End If

        'メッセージネットワークの停止
        Call Me.mMessageNetworkThread.Stop()

        '出力スレッドの停止
        Call Me.mOutputThread.Stop()

        'ホットキーを解除
        Call Me.mHotKeyManager.UnRegisterHotKeys()

        'ビューフォームを全て閉じる
        Call Me.mMenuItemManager.CloseAllViewForms()

        'フォームの設定を取得
        Call App.FormSettings.GetFormSettings(Me)

        'アプリケーション終了
        Call App.Stop()
    End Sub

    ''/ <summary>
    ''/ スレッドをチェックし、稼働していない場合は再開する
    ''/ </summary>
    Private Sub timChecker_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timChecker.Tick
        'メッセージネットワークのスレッドをチェック
        If (Not Me.mMessageNetworkThread Is Nothing) Then
            ' The checker timer restarts the network thread whenever it is found not running. A
            ' thread that ends on an error is therefore restarted on the next tick.
            If (Me.mMessageNetworkThread.IsRunning = False) Then
                Call Me.mMessageNetworkThread.Start()
            End If
        End If

        '出力スレッドをチェック
        If (Not Me.mOutputThread Is Nothing) Then
            ' The output thread gets the same restart-when-stopped check.
            If (Me.mOutputThread.IsRunning = False) Then
                Call Me.mOutputThread.Start()
            End If
        End If

        With Me.slblMessage
            ' A Static local keeps its value between ticks and is initialised only on the first
            ' tick. Both values carry the timing of the current message from one tick to the next.
            Static updateTime As Date = Date.Now
            ' The text seen on the previous tick. A change is detected only by comparing text, so
            ' a message equal to the one before it does not restart the display timer.
            Static lastText As String = .Text

            ' When the label is empty there is nothing to time, and the elapsed-time check is
            ' skipped.
            If .Text.Length > 0 Then    '表示されているメッセージが存在する場合
                If lastText <> .Text Then   '表示されているメッセージが変更された場合
                    lastText = .Text
                    updateTime = Date.Now
                End If

                ' Counts seconds from the moment the text was last seen to change. For example,
                ' with MessageDisplayTime set to 5, text that first appears at 10:00:00 is cleared
                ' on the first tick at or after 10:00:05.
                If DateDiff(DateInterval.Second, updateTime, Date.Now) >= mConfig.Log.MessageDisplayTime Then   '表示開始時刻からの経過時間が一定時間過ぎた場合
                    'メッセージをクリア
                    Call ChangeMessageText("")
                End If
            End If
        End With

        '定期的に全てのセレクタをチェックする設定の場合
        Call Me.st.UpdateCheckAllSelectorItemValue()
    End Sub

#End Region

#Region "表示系"

    ''/ <summary>
    ''/ 全てを適用
    ''/ </summary>
    Private Sub ApplyAll()
        ' The order matters. ApplyConfig sets HotKeyManager.Enabled, and ApplyEventData reads that
        ' value to decide whether to register hotkeys, so swapping the two calls would register
        ' them against the old setting.
        Call ApplyConfig()
        Call ApplyRecentFile()
        Call ApplyEventData()
    End Sub

    ''/ <summary>
    ''/ コンフィグを適用
    ''/ </summary>
    Private Sub ApplyConfig()
        '操作履歴を適用
        mLog.SetConfig(mConfig)

        'フォームのタイトルを適用
        Me.FormTitle = Me.mConfig.Form.MainFormTitle

        'フォルダを開くメニューアイテムを適用
        Me.miFOpenFolder.Visible = Me.mConfig.Others.MenuItemOpenFolder
        ' The separator's visibility follows the same setting as the open-folder item, so it is
        ' hidden together with that item.
        Me.miFSep1.Visible = Me.mConfig.Others.MenuItemOpenFolder

        'ホットキーの有効性を適用
        Me.mHotKeyManager.Enabled = Me.mConfig.Safety.HotKeyFlag

        'ネットワークの設定を適用
        Me.mMessageNetworkThread.SetConfig(Me.mConfig)

        '変数テーブルのフォントを適用
        If Me.st.Font.Equals(Me.mConfig.Form.MainFormFont) = False Then
            ' The font is assigned only when it differs from the configured one, which avoids
            ' resetting st with the same font.
            Me.st.Font = Me.mConfig.Form.MainFormFont
        End If
    End Sub

    ''/ <summary>
    ''/ 最近使ったファイルを適用
    ''/ </summary>
    Private Sub ApplyRecentFile()
        '最近使ったファイルのパスリストを取得
        Dim recentFilePathList As List(Of String) = App.FormSettings.RecentFileManager.GetFilePathList()

        '最近使ったファイルの一覧を適用
        Call Me.mMenuItemManager.SetRecentFilePathList(recentFilePathList)
    End Sub

    ''/ <summary>
    ''/ イベントデータを適用
    ''/ </summary>
    Private Sub ApplyEventData()
        'プレイヤー管理を適用
        Me.mPlayerManager = Me.mEventData.PlayerManager
        ' Reassigning the WithEvents field on the previous line moves the PlayerAdded,
        ' PlayerRemoved and PlayerListUpdated handlers to the new manager. The count label is then
        ' set directly, because no event fires for the swap itself.
        Call Me.ChangePlayerCount(Me.mEventData.PlayerManager.PlayerCount)
        ' st gets the whole event data object, and later steps then set the font, menus, hotkeys
        ' and output items from that same object.
        Call Me.st.SetEventData(Me.mEventData)

        '変数テーブルのフォントを適用
        Call Me.st.SetFont(Me.mConfig.Form.MainFormFont)

        '操作の項目を適用
        Call Me.mMenuItemManager.SetOperationItemList(Me.mEventData.OperationItemList, Nothing)

        '表示の項目を適用
        Call ApplyViewList()
        ' The two menu checks are read from the manager after the view list is rebuilt, so they
        ' match the new set of view forms.
        Me.miVShowAllViewForms.Checked = Me.mMenuItemManager.IsShowAllViewForms
        Me.miVHideAllViewForms.Checked = Me.mMenuItemManager.IsHideAllViewForms

        'プレイヤー以外の項目を適用
        Call Me.mMenuItemManager.SetSelectorListItemList(Me.mEventData.GetSelectorListItemList(), Nothing)

        'ホットキーの項目を適用
        Call Me.mHotKeyManager.SetOperationItemList(Me.mEventData.OperationItemList)
        ' Hotkeys are registered only while the feature is enabled. The operation list is still
        ' handed to the manager beforehand either way.
        If Me.mHotKeyManager.Enabled = True Then    'ホットキーが有効な場合
            Call Me.mHotKeyManager.RegisterHotKeys()
        End If

        '出力スレッドの項目を適用
        Call Me.mOutputThread.SetOutputItemList(Me.mEventData.OutputItemList)

        'イベントデータのタイトルを適用
        Me.EventTitle = Me.mEventData.Name

        '接続をやり直す
        Call Me.mMessageNetworkThread.ReConnect()
    End Sub

    ''/ <summary>
    ''/ 表示の項目を適用
    ''/ </summary>
    Public Sub ApplyViewList()
        ' Hands the event data's view list to the menu manager together with miVSepView2.
        Call Me.mMenuItemManager.SetViewList(Me.mEventData.ViewList, Me.miVSepView2)
    End Sub

    ''/ <summary>
    ''/ プレイヤー管理を適用
    ''/ </summary>
    Private Sub ApplyPlayerManager()
        ' Refreshes only the player count label and st's player manager. The rest of the event
        ' data is left as it is, which is what loading a player list or editing players needs.
        Call Me.ChangePlayerCount(Me.mEventData.PlayerManager.PlayerCount)
        Call Me.st.SetPlayerManager(Me.mEventData.PlayerManager)
    End Sub

    ''/ <summary>
    ''/ 操作を実行
    ''/ </summary>
    Private Sub ActionOperation(ByVal operationItem As COperationItem)
        'フォームが存在しない場合
        If Me.IsDisposed = True Then Exit Sub

        'スレッドセーフ処理
        If Me.InvokeRequired = True Then
            ' Invoke runs the same method on the UI thread and waits for it to finish. The call
            ' then re-enters this method with InvokeRequired False and goes on to
            ' st.ActionOperation.
            Call Me.Invoke(New Action(Of COperationItem)(AddressOf Me.ActionOperation), operationItem)
            Exit Sub
        End If

        Call Me.st.ActionOperation(operationItem)
    End Sub

    ''/ <summary>
    ''/ ネットワークからの操作を実行
    ''/ </summary>
    Private Sub ActionNetworkOperation(ByVal operationItem As COperationItem)
        'フォームが存在しない場合
        If Me.IsDisposed = True Then Exit Sub

        'スレッドセーフ処理
        If Me.InvokeRequired = True Then
            ' Hops to the UI thread in the same way as ActionOperation, so mNetworkLock is only
            ' ever set and cleared on that thread.
            Call Me.Invoke(New Action(Of COperationItem)(AddressOf Me.ActionNetworkOperation), operationItem)
            Exit Sub
        End If

        'ネットワークから操作を実行
        Try
            ' While this flag is True, the st value-changed handlers do not enqueue send
            ' operations. A change that arrived from the network is therefore not sent back out as
            ' a new change.
            Me.mNetworkLock = True
            Call Me.st.ActionOperation(operationItem)

        Catch ex As Exception
            'テキストボックスを選択中に操作した場合にエラーになることがあるため握り潰す

        Finally
            ' The Finally block clears the flag even when st.ActionOperation throws. Otherwise
            ' later local edits would stop being sent to the network.
            Me.mNetworkLock = False

        End Try
    End Sub

#End Region

#Region "関数"

    ''/ <summary>
    ''/ 変更内容を保存するか確認するメッセージボックスを表示する
    ''/ </summary>
    ''/ <returns>ユーザーの選択 「はい」->Yes「キャンセル」->Cancel「いいえ」->No</returns>
    Private Function ConfirmSaveMessageBox() As DialogResult
        ' Always returns Yes, No or Cancel. A Yes turns into Cancel when the save does not
        ' succeed, so callers only need to test for Cancel.
        Dim result As System.Windows.Forms.DialogResult

        Using editMode As New CEditMode(Me)
            Dim message As String = String.Format("{0} の変更内容を保存しますか？", Me.mEventData.Name)
            ' The default button is Button3, which is Cancel. Pressing Enter therefore neither
            ' saves nor discards changes.
            result = MessageBox.Show(Me, message, App.ProductName, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button3)
        End Using

        Select Case result
            Case System.Windows.Forms.DialogResult.Yes
                ' Goes through SaveAsFile, so a file chooser opens even when the data already has
                ' a path. The value False is passed as playerListFlag. An empty path from the
                ' chooser, or a failed save, becomes Cancel.
                If SaveAsFile(Me.mEventData.FilePath, False) = True Then
                    result = Windows.Forms.DialogResult.Yes
                Else
                    result = Windows.Forms.DialogResult.Cancel
                End If

            Case System.Windows.Forms.DialogResult.No
                result = System.Windows.Forms.DialogResult.No

            Case System.Windows.Forms.DialogResult.Cancel
                result = System.Windows.Forms.DialogResult.Cancel

        End Select

        Return result
    End Function

#End Region

#Region "更新系"

    ''/ <summary>
    ''/ メッセージテキストを変更
    ''/ </summary>
    ''/ <param name="text">メッセージテキスト</param>
    Private Sub ChangeMessageText(ByVal text As String)
        'スレッドセーフ処理
        If Me.InvokeRequired = True Then
            ' Log events can arrive from worker threads, so label updates are marshalled to the UI
            ' thread before slblMessage is touched.
            Call Me.Invoke(New Action(Of String)(AddressOf Me.ChangeMessageText), text)
            Exit Sub
        End If

        'メッセージテキストを変更
        Me.slblMessage.Text = text
    End Sub

    ''/ <summary>
    ''/ プレイヤー人数を変更
    ''/ </summary>
    ''/ <param name="count">プレイヤー人数</param>
    Private Sub ChangePlayerCount(ByVal count As Integer)
        'スレッドセーフ処理
        If Me.InvokeRequired = True Then
            ' Player count changes can be raised off the UI thread too, so the count is marshalled
            ' in the same way.
            Call Me.Invoke(New Action(Of Integer)(AddressOf Me.ChangePlayerCount), count)
            Exit Sub
        End If

        'プレイヤー人数を変更
        Me.slblCount.Text = count.ToString()
    End Sub

#End Region

#Region "メニューアイテムイベント"

    Private Sub miFOpenFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miFOpenFolder.Click
        'フォルダを開く
        System.Diagnostics.Process.Start(My.Application.Info.DirectoryPath)
    End Sub

    Private Sub miFNewFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miFNewFile.Click
        'イベントデータが変更されている場合
        If Me.mEventData.IsChanged = True Then
            ' Only Cancel stops the new file. Yes (after a successful save) and No both go on to
            ' replace mEventData.
            If Me.ConfirmSaveMessageBox() = System.Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        'イベントデータを作成
        Me.mEventData = CEventData.NewEventData()

        'イベントデータを適用
        Call Me.ApplyEventData()
    End Sub

    Private Sub miFOpenFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miFOpenFile.Click
        Dim filePath As String

        'イベントデータが変更されている場合
        If Me.mEventData.IsChanged = True Then
            If Me.ConfirmSaveMessageBox() = System.Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        '開くファイルを選択
        Using editMode As New CEditMode(Me)
            ' The current file path is passed to the chooser as its starting point. If the
            ' returned path is empty, OpenFile returns False and nothing is loaded.
            filePath = Common.GetLoadEventDataFilePath(Me, Me.mEventData.FilePath, True)
        End Using

        '開く
        Call Me.OpenFile(filePath, False)
    End Sub

    Private Sub miFSaveFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miFSaveFile.Click
        ' An empty FilePath means the data has never been saved, so the plain save is skipped and
        ' the Save As path is taken.
        Dim filePath As String = Me.mEventData.FilePath

        '保存するファイルが存在する場合
        If filePath.Length > 0 Then
            '保存する
            If SaveFile(filePath) = True Then Exit Sub
            ' After a failed save, the chooser opens with an empty starting path instead of the
            ' path that just failed.
            filePath = ""
        End If

        '名前を付けて保存
        Call SaveAsFile(filePath, True)
    End Sub

    Private Sub miFSaveAsFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miFSaveAsFile.Click
        ' Always opens the chooser, starting from the current path. playerListFlag is True here,
        ' while ConfirmSaveMessageBox passes False.
        Dim filePath As String = Me.mEventData.FilePath

        '名前を付けて保存
        Call SaveAsFile(filePath, True)
    End Sub

    Private Sub miFExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miFExit.Click
        'フォームを閉じる
        Me.Close()
    End Sub

    ''/ <summary>
    ''/ ファイルを開く
    ''/ </summary>
    ''/ <param name="filePath">ファイルパス</param>
    ''/ <param name="confirmFlag">変更内容を確認するフラグ</param>
    ''/ <returns>OK->True NG->False</returns>
    Public Function OpenFile(ByVal filePath As String, ByVal confirmFlag As Boolean) As Boolean
        '確認する設定の場合
        If confirmFlag = True Then
            'イベントデータが変更されている場合
            If Me.mEventData.IsChanged = True Then
                ' Returning False here means nothing was loaded and mEventData is unchanged.
                If Me.ConfirmSaveMessageBox() = System.Windows.Forms.DialogResult.Cancel Then
                    Return False
                End If
            End If
        End If

        'ファイルパスが存在しない場合
        If filePath.Length = 0 Then Return False

        Try
            '拡張子を取得
            Dim extension As String = System.IO.Path.GetExtension(filePath).ToLower

            ' The extension is lowercased first, so ".CSV" and ".csv" match the same case. Every
            ' extension other than .csv, not just .xml, is loaded as event data.
            Select Case extension
                Case ".csv"    'プレイヤーリスト
                    Dim encoding As System.Text.Encoding = Common.GetEncoding(mConfig.File.PlayerListFileEncoding)
                    ' A player list is loaded into the existing player manager, and only the
                    ' player parts of the UI are refreshed. The recent-file list is not updated
                    ' for .csv files.
                    Call Me.mEventData.PlayerManager.LoadFile(filePath, encoding)
                    Call Me.ApplyPlayerManager()
                    App.AddLog(String.Format("プレイヤーリストを読み込みました ""{0}""", System.IO.Path.GetFileName(filePath)), CLog.ELogType.File)

                Case Else   'イベントデータ
                    ' Event data is loaded into the current mEventData object. The recent-file
                    ' menu and then the whole event-data UI are rebuilt from it.
                    Call Me.mEventData.LoadFile(filePath)
                    Call App.FormSettings.RecentFileManager.AddRecentFile(filePath)
                    Call Me.ApplyRecentFile()
                    Call Me.ApplyEventData()
                    App.AddLog(String.Format("イベントデータを開きました ""{0}""", System.IO.Path.GetFileName(filePath)), CLog.ELogType.File)

            End Select

            ' True is returned only after the load and the UI refresh have both finished without
            ' an exception.
            Return True

        Catch ex As Exception
            ' Any exception from loading or applying is logged with the file name only and shown
            ' to the user. The caller sees False.
            App.AddLog(String.Format("ファイルの読み込みに失敗しました ""{0}""", System.IO.Path.GetFileName(filePath)), CLog.ELogType.Error)
            MessageBox.Show(Me, ex.Message, "読み込みエラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False

        End Try
    End Function

    ''/ <summary>
    ''/ 名前を付けて保存
    ''/ </summary>
    ''/ <param name="filePath">ファイルパス</param>
    ''/ <param name="playerListFlag">プレイヤーリストフラグ</param>
    ''/ <returns>OK->True NG->False</returns>
    Private Function SaveAsFile(ByVal filePath As String, ByVal playerListFlag As Boolean) As Boolean
        '保存するファイルを選択
        Using editMode As New CEditMode(Me)
            ' The chooser's result replaces the incoming path. An empty result makes SaveFile
            ' return False at once.
            filePath = Common.GetSaveEventDataFilePath(Me, filePath, playerListFlag)
        End Using

        Return SaveFile(filePath)
    End Function

    ''/ <summary>
    ''/ ファイルを保存
    ''/ </summary>
    ''/ <param name="filePath">ファイルパス</param>
    ''/ <returns>OK->True NG->False</returns>
    Private Function SaveFile(ByVal filePath As String) As Boolean
        ' An empty path counts as a failed save, with no message shown.
        If filePath.Length = 0 Then Return False

        Try
            '拡張子を取得
            Dim extension As String = System.IO.Path.GetExtension(filePath).ToLower

            Select Case extension
                Case ".csv"    'プレイヤーリスト
                    Dim encoding As System.Text.Encoding = Common.GetEncoding(mConfig.File.PlayerListFileEncoding)
                    Dim headerFlag As Boolean = mConfig.File.PlayerListFileHeaderFlag
                    ' Saves through mPlayerManager, which every assignment in this form keeps
                    ' equal to mEventData.PlayerManager. Encoding and header row both come from
                    ' the file config.
                    Call mPlayerManager.SaveFile(filePath, encoding, headerFlag)
                    App.AddLog(String.Format("プレイヤーリストを保存しました ""{0}""", System.IO.Path.GetFileName(filePath)), CLog.ELogType.File)

                Case Else   'イベントデータ
                    ' Event data is saved to the chosen path, then that path goes to the top of
                    ' the recent-file list and the menu is rebuilt.
                    Call Me.mEventData.SaveFile(filePath)
                    Call App.FormSettings.RecentFileManager.AddRecentFile(filePath)
                    Call Me.ApplyRecentFile()
                    App.AddLog(String.Format("イベントデータを保存しました ""{0}""", System.IO.Path.GetFileName(filePath)), CLog.ELogType.File)

            End Select

            Return True

        Catch ex As Exception
            ' Failures are logged and shown in the same way as in OpenFile. The False result lets
            ' ConfirmSaveMessageBox turn a failed save into Cancel.
            App.AddLog(String.Format("ファイルの保存に失敗しました ""{0}""", System.IO.Path.GetFileName(filePath)), CLog.ELogType.Error)
            MessageBox.Show(Me, ex.Message, "保存エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False

        End Try
    End Function

    ''' <summary>
    ''' Focus is set back on this form afterwards, so the view forms that were just shown do not
    ''' keep it.
    ''' </summary>
    Private Sub miVShowAllViewForms_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miVShowAllViewForms.Click
        '全てのビューを表示
        Me.mMenuItemManager.ShowAllViewForms()

        'フォーカスを設定
        Call Me.Focus()
    End Sub

    Private Sub miVHideAllViewForms_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miVHideAllViewForms.Click
        '全てのビューを非表示
        Me.mMenuItemManager.HideAllViewForms()

        'フォーカスを設定
        Call Me.Focus()
    End Sub

    ''' <summary>
    ''' The check state of the menu item is copied straight into st's PlayerNumberVisible property.
    ''' </summary>
    Private Sub miVPlayerNo_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles miVPlayerNo.CheckedChanged
        'プレイヤー番号表示を変更
        Me.st.PlayerNumberVisible = Me.miVPlayerNo.Checked
    End Sub

    Private Sub miVStatusBar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miVStatusBar.CheckedChanged
        'ステータスバーの表示切替
        Me.sMain.Visible = Me.miVStatusBar.Checked
    End Sub

    Private Sub miTEditPlayerList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miTEditPlayerList.Click
        ' The dialog edits a Clone of the player manager, so closing it with Cancel leaves the
        ' current players untouched.
        Using editMode As New CEditMode(Me)
            'プレイヤーリスト編集フォームを表示
            Using playerListForm As New frmPlayerList(Me.mEventData.PlayerManager.Clone())
                Dim result As System.Windows.Forms.DialogResult = playerListForm.ShowDialog(Me)
                If result = Windows.Forms.DialogResult.OK Then
                    Dim playerManager As CPlayerManager = playerListForm.PlayerManager
                    Me.mEventData.PlayerManager = playerManager
                    ' Both references are replaced. mEventData.PlayerManager is used for saving
                    ' and st, and the WithEvents field needs the new object so the count handlers
                    ' follow it.
                    Me.mPlayerManager = playerManager
                    Call Me.ApplyPlayerManager()
                End If
            End Using
        End Using
    End Sub

    Private Sub miTEditEventData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miTEditEventData.Click
        Using editMode As New CEditMode(Me)
            'イベントデータ編集フォームを表示
            Using eventDataForm As New frmEventData(Me.mEventData.Clone(), Me.mConfig, App.FormSettings.FontNameList)
                Dim result As System.Windows.Forms.DialogResult = eventDataForm.ShowDialog(Me)
                If result = Windows.Forms.DialogResult.OK Then
                    '現在のセレクタの選択状態を取得
                    Dim allSelectorData As List(Of KeyValuePair(Of String, String)) = Me.st.GetAllSelectorData(False)
                    Me.mEventData = eventDataForm.EventData
                    ' The edited clone becomes the live event data, and the full apply runs,
                    ' including registering hotkeys and reconnecting the network thread.
                    Call Me.ApplyEventData()
                    'セレクタの選択状態を復元
                    Call Me.st.SetAllSelectorData(allSelectorData)
                End If
            End Using
        End Using
    End Sub

    Private Sub miTConfig_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miTConfig.Click
        Using editMode As New CEditMode(Me)
            '設定フォームを表示
            Using configForm As New frmConfig(mConfig, App.FormSettings.FontNameList)
                ' On OK the config is saved to file, applied to this form and announced by
                ' RaiseEventUpdated, in that order. The recent-file menu is then refreshed.
                If configForm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    '設定ファイルを保存
                    Call App.SaveConfigFile(False)

                    '設定を適用
                    Call Me.ApplyConfig()

                    'アップデートの設定を通知
                    Call mConfig.RaiseEventUpdated()

                    '「最近使ったファイルを全てクリア」フラグが真の場合
                    If mConfig.Trigger.ClearRecentFilesFlag = True Then
                        'フラグをクリア
                        App.FormSettings.RecentFileManager.ClearRecentFiles()
                        ' The clear-recent-files request is carried out and then reset, so it runs
                        ' once and is not left set in the config.
                        mConfig.Trigger.ClearRecentFilesFlag = False
                    End If

                    '最近使ったファイルを適用
                    Call Me.ApplyRecentFile()

                Else
                    '「最近使ったファイルを全てクリア」フラグが真の場合
                    If mConfig.Trigger.ClearRecentFilesFlag = True Then
                        'フラグをクリア
                        App.FormSettings.RecentFileManager.ClearRecentFiles()
                        ' The clear request is still carried out and reset when the dialog is
                        ' cancelled, so it does not wait for a later OK.
                        mConfig.Trigger.ClearRecentFilesFlag = False

                        '最近使ったファイルを適用
                        Call Me.ApplyRecentFile()
                    End If
                End If
            End Using
        End Using
    End Sub

    Private Sub miHAmazon_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miHAmazon.Click
        Const URL As String = "https://wishlist.example/ls/sample-list"
        ' Process.Start on a web address opens it with the system's default handler.
        System.Diagnostics.Process.Start(URL)
    End Sub

    Private Sub miHYouTubeChannel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miHYouTubeChannel.Click
        Const URL As String = "https://channel.example/user/sample-channel"
        System.Diagnostics.Process.Start(URL)
    End Sub

    Private Sub miHAboutBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miHAboutBox.Click
        'バージョン情報を表示
        Using editMode As New CEditMode(Me)
            Using aboutBox As New frmAboutBox()
                aboutBox.ShowDialog(Me)
            End Using
        End Using
    End Sub

    ''/ <summary>
    ''/ メニューアイテムの管理のメニューアイテムクリック
    ''/ </summary>
    Private Sub mMenuItemManager_SelectorListItemMenuItemClick(ByVal sender As Object, ByVal e As SelectorListItemEventArgs) Handles mMenuItemManager.SelectorListItemMenuItemClick
        Using editMode As New CEditMode(Me)
            'セレクタリスト項目を取得
            Dim selectorListItem As CSelectorListItem = e.SelectorListItem

            'テキストリスト編集フォームを表示
            Using textListEditForm As New frmTextListEdit(selectorListItem.Name, selectorListItem.GetTextList)
                Dim result As DialogResult = textListEditForm.ShowDialog(Me)
                ' Only OK marks the event data as changed and writes the edited text list back
                ' into the selector list item.
                If result = Windows.Forms.DialogResult.OK Then   'OKボタンが押された場合
                    'イベントデータを変更
                    Me.mEventData.IsChanged = True

                    'テキストリストを変更
                    selectorListItem.SetTextList(textListEditForm.TextList)
                End If
            End Using
        End Using
    End Sub

#End Region

#Region "操作イベント"

    ''/ <summary>
    ''/ メニューアイテムの管理の操作実行
    ''/ </summary>
    Private Sub ActionOperation(ByVal sender As Object, ByVal e As OperationEventArgs) Handles mMenuItemManager.ActionOperation, mHotKeyManager.ActionOperation
        ' Both the menu manager and the hotkey manager route their operations through this
        ' handler.
        Dim operationItem As COperationItem = e.OperationItem

        ' The file operations reuse the menu click handlers through PerformClick, so they get the
        ' same unsaved-changes prompts and save fallbacks.
        Select Case operationItem.OperationType
            Case COperationItem.EOperationType.ApplicationNewFile   '「ApplicationNewFile」の場合
                '新規作成メニューアイテムのクリックイベントを呼び出す
                Call Me.miFNewFile.PerformClick()

            Case COperationItem.EOperationType.ApplicationOpenFile  '「ApplicationOpenFile」の場合
                '開くメニューアイテムのクリックイベントを呼び出す
                Call Me.miFOpenFile.PerformClick()

            Case COperationItem.EOperationType.ApplicationSaveFile  '「ApplicationSaveFile」の場合
                '上書き保存メニューアイテムのクリックイベントを呼び出す
                Call Me.miFSaveFile.PerformClick()

            Case Else
                'ログ追加
                Dim text As String = String.Format("操作「{0}」を実行", operationItem.Name)
                ' Only operations other than the file operations are logged before they run. The
                ' file operations are logged by OpenFile and SaveFile instead.
                App.AddLog(text, CLog.ELogType.Operation)

                '操作を実行
                Call Me.ActionOperation(operationItem)
        End Select
    End Sub

#End Region

#Region "プレイヤー管理イベント"

    ''/ <summary>
    ''/ プレイヤー管理のプレイヤー人数変更
    ''/ </summary>
    Private Sub mPlayerManager_PlayerCountChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mPlayerManager.PlayerAdded, mPlayerManager.PlayerRemoved, mPlayerManager.PlayerListUpdated
        'プレイヤー人数を変更
        Call Me.ChangePlayerCount(mPlayerManager.PlayerCount)
    End Sub

#End Region

#Region "セレクタ項目イベント"

    ''/ <summary>
    ''/ セレクタ項目の値が変更された場合のイベント
    ''/ </summary>
    Private Sub st_SelectorItemValueChanged(ByVal sender As Object, ByVal e As SelectorControlEventArgs) Handles st.SelectorItemValueChanged
        Dim vid As String
        Dim value As String = e.SelectorItemControl.Value

        ' For a SelectorPlayer the VID comes from the selector ID through Common.GetVid, and a
        ' player-name change is sent. Any other selector control gives its own Vid and sends an
        ' item-value change.
        If TypeOf (e.SelectorItemControl) Is SelectorPlayer Then   'セレクタプレイヤーの場合
            'プレイヤーのVIDを取得
            Dim selectorId As String = e.SelectorItemControl.SelectorID
            vid = Common.GetVid(selectorId, "")

            'ネットワークの操作による変更でない場合
            If Me.mNetworkLock = False Then
                'プレイヤー名変更のネットワーク操作を送る
                Call mMessageNetworkThread.EnqueueSendChangePlayerNameOperation(vid, value)
            End If

        Else    'セレクタプレイヤーでない場合
            'VIDを取得
            vid = e.SelectorItemControl.Vid

            'ネットワークの操作による変更でない場合
            If Me.mNetworkLock = False Then
                '項目値変更のネットワーク操作を送る
                Call mMessageNetworkThread.EnqueueSendChangeItemValueOperation(vid, value)
            End If

        End If

        ' The log entry is written even while mNetworkLock is set, so changes received from the
        ' network also appear in the operation history. The format is the VID, a space and the
        ' value, for example "A1 10".
        Dim log As String = String.Format("{0} {1}", vid, value)

        '操作履歴に追加
        App.AddLog(log, CLog.ELogType.Value)
    End Sub

#End Region

#Region "変数テーブルイベント"

    ''/ <summary>
    ''/ 変数テーブルの値が変更された場合のイベント
    ''/ </summary>
    Private Sub st_VariableValueChanged(ByVal sender As Object, ByVal e As VariableEventArgs) Handles st.VariableValueChanged
        Dim vid As String = e.Vid
        Dim value As String = e.Value

        'ネットワークの操作による変更でない場合
        If Me.mNetworkLock = False Then
            '項目値変更のネットワーク操作を送る
            Call mMessageNetworkThread.EnqueueSendChangeItemValueOperation(vid, value)
        End If

        ' Variable changes put the VID in parentheses, for example "(A1) 10", which tells them
        ' apart from the selector log entries.
        Dim log As String = String.Format("({0}) {1}", vid, value)

        '操作履歴に追加
        App.AddLog(log, CLog.ELogType.Value)
    End Sub

#End Region

#Region "メニューアイテムの管理のイベント"

    ''/ <summary>
    ''/ メニューアイテムの管理のビューフォーム表示変更
    ''/ </summary>
    Private Sub mMenuItemManager_ViewFormVisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mMenuItemManager.ViewFormVisibleChanged
        '表示メニューアイテムのチェックを変更
        Me.miVShowAllViewForms.Checked = Me.mMenuItemManager.IsShowAllViewForms
        ' These checks are the same two flags ApplyEventData sets, updated whenever any view form
        ' is shown or hidden.
        Me.miVHideAllViewForms.Checked = Me.mMenuItemManager.IsHideAllViewForms
    End Sub

#End Region

#Region "ログイベント"

    ''/ <summary>
    ''/ ログの追加のイベント
    ''/ </summary>
    Private Sub mLog_LogAdded(ByVal sender As Object, ByVal e As CLog.LogEventArgs) Handles mLog.LogAdded
        'メッセージを生成
        Dim message As String = String.Format("[{0}] {1}", e.DateTime, e.Message)

        'メッセージテキストを変更
        Call ChangeMessageText(message)
    End Sub

#End Region

#Region "メッセージネットワークスレッドイベント"

    Private Sub mMessageNetworkThread_ThreadStarted(ByVal sender As Object, ByVal e As System.EventArgs) Handles mMessageNetworkThread.ThreadStarted
    End Sub

    Private Sub mMessageNetworkThread_ThreadStopped(ByVal sender As Object, ByVal e As System.EventArgs) Handles mMessageNetworkThread.ThreadStopped
    End Sub

    Private Sub mMessageNetworkThread_ThreadLog(ByVal sender As Object, ByVal e As CThreadBase.MessageEventArgs) Handles mMessageNetworkThread.ThreadLog
    End Sub

    ''/ <summary>
    ''/ ネットワークのログ
    ''/ </summary>
    Private Sub mMessageNetworkThread_NetworkLog(ByVal sender As Object, ByVal e As CThreadBase.MessageEventArgs) Handles mMessageNetworkThread.NetworkLog
        'ログを記録
        Call App.AddLog(e.Message, CLog.ELogType.NetworkNormal)
    End Sub

    Private Sub mMessageNetworkThread_ThreadError(ByVal sender As Object, ByVal e As CThreadBase.MessageEventArgs) Handles mMessageNetworkThread.ThreadError
        'ログを記録
        Call App.AddLog(e.Message, CLog.ELogType.Error)
    End Sub

    Private Sub mMessageNetworkThread_ServerError(ByVal sender As Object, ByVal e As CThreadBase.MessageEventArgs) Handles mMessageNetworkThread.ServerError
        'ログを記録
        Call App.AddLog(e.Message, CLog.ELogType.Error)
    End Sub

    Private Sub mMessageNetworkThread_ClientError(ByVal sender As Object, ByVal e As CThreadBase.MessageEventArgs) Handles mMessageNetworkThread.ClientError
        'ログを記録
        Call App.AddLog(e.Message, CLog.ELogType.Error)
    End Sub

    ''/ <summary>
    ''/ ネットワークの操作の実行
    ''/ </summary>
    Private Sub mMessageNetworkThread_ActionOperation(ByVal sender As Object, ByVal e As OperationEventArgs) Handles mMessageNetworkThread.ActionOperation
        'メニューアイテムの操作を実行
        Dim operationItem As COperationItem = e.OperationItem

        'ログ追加
        Dim text As String = String.Format("ネットワーク操作「{0}」を実行", operationItem.Name)
        ' Every operation received from the network is logged and passed to
        ' ActionNetworkOperation. Unlike the menu and hotkey handler, this one has no
        ' file-operation branch.
        App.AddLog(text, CLog.ELogType.NetworkOperation)

        '操作の実行
        Call Me.ActionNetworkOperation(operationItem)
    End Sub

#End Region

#Region "出力スレッドイベント"

    Private Sub mOutputThread_ThreadStarted(ByVal sender As Object, ByVal e As System.EventArgs) Handles mOutputThread.ThreadStarted
    End Sub

    Private Sub mOutputThread_ThreadStopped(ByVal sender As Object, ByVal e As System.EventArgs) Handles mOutputThread.ThreadStopped
    End Sub

    Private Sub mOutputThread_ThreadLog(ByVal sender As Object, ByVal e As CThreadBase.MessageEventArgs) Handles mOutputThread.ThreadLog
    End Sub

    ''/ <summary>
    ''/ ファイル出力のログ
    ''/ </summary>
    Private Sub mOutputThread_OutputLog(ByVal sender As Object, ByVal e As CThreadBase.MessageEventArgs) Handles mOutputThread.OutputLog
        'ログを記録
        Call App.AddLog(e.Message, CLog.ELogType.Output)
    End Sub

    ''' <summary>
    ''' Output thread errors use the Error log type, the same as the network errors.
    ''' </summary>
    Private Sub mOutputThread_ThreadError(ByVal sender As Object, ByVal e As CThreadBase.MessageEventArgs) Handles mOutputThread.ThreadError
        'ログを記録
        Call App.AddLog(e.Message, CLog.ELogType.Error)
    End Sub

#End Region

#Region "ドラッグアンドドロップイベント"

    ''' <summary>
    ''' Only the first dropped file is considered. Setting the effect to Link accepts the drop, and
    ''' in every other case the effect is not set here.
    ''' </summary>
    Private Sub Me_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter

        'ドロップ可能なデータではない場合
        If Not e.Data.GetDataPresent(DataFormats.FileDrop) Then Exit Sub

        'ドラッグアンドドロップ機能が無効な場合
        If Me.mConfig.Form.MainFormDragAndDrop = False Then Exit Sub

        'ファイルパスを取得
        Dim filePath As String = CType(e.Data.GetData(DataFormats.FileDrop), String())(0)

        'ファイルパスが空の場合
        If filePath.Length = 0 Then Exit Sub

        'ファイルが存在する場合
        If My.Computer.FileSystem.FileExists(filePath) = True Then
            '拡張子を取得
            Dim extension As String = System.IO.Path.GetExtension(filePath).ToLower

            Select Case extension
                Case ".xml"     'xmlファイル
                    'コンフィグと設定以外の場合
                    If filePath = App.GetConfigFilePath Then Exit Sub
                    ' The path comparison is an exact string match, so it rejects the
                    ' application's own config file and form-settings file so they are not opened
                    ' as event data.
                    If filePath = App.GetFormSettingsFilePath Then Exit Sub

                    e.Effect = DragDropEffects.Link
                    Exit Sub

                Case ".csv"     'csvファイル
                    ' Any existing .csv file is accepted, to be loaded as a player list.
                    e.Effect = DragDropEffects.Link
                    Exit Sub

            End Select
        End If

    End Sub

    Private Sub Me_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        'ドロップ可能なデータではない場合
        If e.Data.GetDataPresent(DataFormats.FileDrop) = False Then Return

        'ドラッグアンドドロップ機能が無効な場合
        If Me.mConfig.Form.MainFormDragAndDrop = False Then Exit Sub

        'ファイルパスを取得
        Dim filePath As String = DirectCast(e.Data.GetData(DataFormats.FileDrop), String())(0)

        'ファイルパスが空の場合
        If filePath.Length = 0 Then Return

        'ファイルが存在する場合
        If My.Computer.FileSystem.FileExists(filePath) = True Then
            '拡張子を取得
            Dim extension As String = System.IO.Path.GetExtension(filePath).ToLower

            ' The DragEnter checks are repeated here. An .xml drop goes through OpenFile with
            ' confirmFlag True, so unsaved changes are offered for saving; .csv uses False.
            Select Case extension
                Case ".xml"     'xmlファイル
                    'コンフィグと設定以外の場合
                    If filePath = App.GetConfigFilePath Then Exit Sub
                    If filePath = App.GetFormSettingsFilePath Then Exit Sub

                    'イベントデータを開く
                    Call OpenFile(filePath, True)

                ' Only .xml and .csv drops do anything. Other extensions are ignored here,
                ' although OpenFile would treat them as event data.
                Case ".csv"     'プレイヤーリスト
                    'プレイヤーリストを開く
                    Call OpenFile(filePath, False)

            End Select
        End If
    End Sub

#End Region

End Class
