''' <summary>
''' Builds, on a background thread, the list of installed font family names that have a regular
''' style, on top of a reusable base class that runs one worker method on a background thread and
''' reports its lifecycle through events. Start creates the thread, and ActionBackground raises
''' ThreadStarted, calls the derived Action, turns any exception into a log or error event, and
''' raises ThreadStopped in its Finally block. Here, Action waits, gathers the names into a fresh
''' list, swaps that list into FontNameList and raises Completed, all on the worker thread. Stop
''' only sets a flag, while Final and Dispose abort a live thread.
''' </summary>
Public Class CFontNameListThread
    Inherits CThreadBase

    ''' <summary>
    ''' Raised only after the new list has been stored, and on the worker thread, so handlers that
    ''' touch controls must move the work to the right thread themselves.
    ''' </summary>
    Public Event Completed(ByVal sender As Object, ByVal e As EventArgs)
    Protected Overridable Sub OnCompleted(ByVal e As EventArgs)
        RaiseEvent Completed(Me, e)
    End Sub

    ''' <summary>
    ''' Never filled in place: each run builds a separate list and replaces this reference, so a
    ''' caller holding an earlier list is not changed under it. Before the first run finishes, the
    ''' property returns this empty list.
    ''' </summary>
    Private mFontNameList As New List(Of String)
    ''' <summary>
    ''' Returns the stored list itself, not a copy.
    ''' </summary>
    Public ReadOnly Property FontNameList() As List(Of String)
        Get
            Return mFontNameList
        End Get
    End Property

    ''' <summary>
    ''' 動作するメソッド
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub Action()
        ' Any failure ends the run without raising Completed and is passed on to ActionBackground,
        ' and FontNameList keeps its previous contents.
        Try
            ' Blocks the worker for 10,000 ms (ten seconds) before enumerating. StopFlag is not
            ' checked during or after this wait.
            System.Threading.Thread.Sleep(10000)
            Dim lst As New List(Of String)
            ' Only the name strings are kept, so nothing depends on the collection after Using
            ' disposes it.
            Using InFont As New System.Drawing.Text.InstalledFontCollection()
                Dim Families() As System.Drawing.FontFamily

                '利用可能なフォントファミリの配列を取得する
                Families = InFont.Families

                Dim ff As System.Drawing.FontFamily
                For Each ff In Families

                    '"Regular"スタイルがあれば、追加する
                    If ff.IsStyleAvailable(System.Drawing.FontStyle.Regular) Then
                        ' A family whose faces are, for example, only bold or italic fails the
                        ' Regular test and is left out of the list.
                        lst.Add(ff.Name)
                    End If
                Next ff
            End Using
            ' A single reference assignment means readers see either the old complete list or the
            ' new complete list, never a partly filled one.
            mFontNameList = lst

            ' Not reached if anything above throws, so Completed marks a successful run only.
            OnCompleted(New EventArgs())
        Catch ex As Exception
            ' A bare Throw keeps the original stack trace. ActionBackground then catches the
            ' exception and reports it as ThreadError, or as a log entry for a SocketException.
            Throw
        End Try
    End Sub

End Class

''' <summary>
''' A derived class supplies Action. Each instance runs at most one worker thread at a time, and all
''' events except a Start failure are raised on that worker thread.
''' </summary>
Public MustInherit Class CThreadBase
    Implements IDisposable

    ''' <summary>
    ''' メッセージ付きEventArgs
    ''' </summary>
    ''' <remarks></remarks>
    Public Class MessageEventArgs
        Inherits EventArgs

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="message">付加するメッセージ</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal message As String)
            mMessage = message
        End Sub

        ''' <summary>
        ''' メッセージ
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Message() As String
            Get
                Return mMessage
            End Get
            Set(ByVal value As String)
                mMessage = value
            End Set
        End Property
        Private mMessage As String
    End Class

    ''' <summary>
    ''' Threadの開始通知イベント
    ''' </summary>
    ''' <remarks></remarks>
    Public Event ThreadStarted(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' ThreadStartedイベントを発生させます。
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overridable Sub OnThreadStarted(ByVal e As EventArgs)
        ' ActionBackground raises its events with RaiseEvent directly, not through these On
        ' methods, so overriding them does not intercept the base class's own notifications.
        RaiseEvent ThreadStarted(Me, e)
    End Sub

    ''' <summary>
    ''' Threadの終了通知イベント
    ''' </summary>
    ''' <remarks></remarks>
    Public Event ThreadStopped(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' ThreadStoppedイベントを発生させます。
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overridable Sub OnThreadStopped(ByVal e As EventArgs)
        RaiseEvent ThreadStopped(Me, e)
    End Sub

    ''' <summary>
    ''' ログ通知イベント
    ''' </summary>
    ''' <remarks></remarks>
    Public Event ThreadLog(ByVal sender As Object, ByVal e As MessageEventArgs)
    ''' <summary>
    ''' ThreadLogイベントを発生させます。
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overridable Sub OnThreadLog(ByVal e As MessageEventArgs)
        RaiseEvent ThreadLog(Me, e)
    End Sub

    ''' <summary>
    ''' エラー通知イベント
    ''' </summary>
    ''' <remarks></remarks>
    Public Event ThreadError(ByVal sender As Object, ByVal e As MessageEventArgs)
    ''' <summary>
    ''' ThreadErrorイベントを発生させます。
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overridable Sub OnThreadError(ByVal e As MessageEventArgs)
        RaiseEvent ThreadError(Me, e)
    End Sub

    ''' <summary>
    ''' Threadを実行します。
    ''' </summary>
    ''' <remarks></remarks>
    Protected MustOverride Sub Action()

    ''' <summary>
    ''' Holds the current or last worker thread, or Nothing. Start replaces a finished thread, and
    ''' Final clears the field.
    ''' </summary>
    Private mThread As System.Threading.Thread = Nothing
    ''' <summary>
    ''' Cooperative stop request. It is reset on every Start, and only Action can act on it through
    ''' StopFlag.
    ''' </summary>
    Private mStopFlag As Boolean = False

    ''' <summary>
    ''' Threadが動作中かを取得します。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property IsRunning() As Boolean
        Get
            ' Reads False as soon as Final clears mThread, even if the aborted thread is still
            ' unwinding.
            If (mThread Is Nothing = False) AndAlso (mThread.IsAlive) Then
                Return True
            Else
                Return False
            End If
        End Get

    End Property

    ''' <summary>
    ''' 停止の指示が出ているかを取得します。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property StopFlag() As Boolean
        Get
            Return mStopFlag
        End Get
    End Property

    ''' <summary>
    ''' バックグラウンドで処理を開始します。
    ''' </summary>
    ''' <returns>開始に成功するか、既に実行中ならtrue。開始に失敗した場合false</returns>
    ''' <remarks></remarks>
    Public Function Start() As Boolean

        Try

            ' Calling Start during a run returns True without starting a second thread. A finished
            ' thread object is dropped so a fresh one can be created.
            If (mThread Is Nothing) = False Then
                If mThread.IsAlive Then Return True
                mThread = Nothing
            End If

            ' Cleared before the new thread exists, so a Stop issued during the previous run
            ' cannot end this one at once.
            mStopFlag = False

            mThread = New System.Threading.Thread(AddressOf ActionBackground)
            ' A background thread does not keep the process alive, so closing the application ends
            ' Action wherever it is.
            mThread.IsBackground = True
            mThread.Start()

            Return True


        Catch ex As Exception
            ' Raised on the caller's thread. If Thread.Start threw, mThread holds an unstarted
            ' thread whose IsAlive is False, so the next Start call discards it.
            RaiseEvent ThreadError(Me, New MessageEventArgs("スレッドの開始でエラーが発生しました。" & ex.Message))
            Return False
        End Try

    End Function

    ''' <summary>
    ''' バックグラウンドで処理を停止します。
    ''' </summary>
    ''' <remarks></remarks>
    Public Overridable Sub [Stop]()
        ' Only sets the flag and returns at once. The run ends only if Action polls StopFlag,
        ' which CFontNameListThread's Action does not do.
        mStopFlag = True
    End Sub

    ''' <summary>
    ''' スレッドを停止します。
    ''' </summary>
    ''' <remarks></remarks>
    Public Overridable Sub Final()
        If (mThread Is Nothing) = False Then
            ' The field is cleared before aborting, so IsRunning reads False and Start can launch
            ' a new thread while the old one is still ending.
            Dim th As System.Threading.Thread = mThread
            mThread = Nothing

            If th.IsAlive Then
                ' This raises ThreadAbortException inside the worker, where ActionBackground
                ' catches it and logs it.
                th.Abort()
            End If

        End If
    End Sub

    ''' <summary>
    ''' バックグラウンドで動作するメソッド
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ActionBackground()
        ' These run before Action, so a handler sees ThreadStarted before any work begins.
        RaiseEvent ThreadStarted(Me, New EventArgs)
        RaiseEvent ThreadLog(Me, New MessageEventArgs(String.Format("スレッドを開始しました。")))

        Try
            ' Runs synchronously on this thread, and the run ends when Action returns.
            Action()

        Catch ex As Threading.ThreadAbortException
            RaiseEvent ThreadLog(Me, New MessageEventArgs(String.Format("ThreadAbortExceptionによりスレッドを終了します。")))
            ' Cancels the automatic re-raise of the abort at the end of this Catch, so the thread
            ' ends normally after the Finally block.
            System.Threading.Thread.ResetAbort()
        Catch ex As System.Net.Sockets.SocketException
            ' A socket failure counts as a normal end: it is logged, and ThreadError is not
            ' raised.
            RaiseEvent ThreadLog(Me, New MessageEventArgs(String.Format("SocketExceptionによりスレッドを終了します。")))
        Catch ex As Exception
            ' Any other exception, including one rethrown by Action, becomes a ThreadError message
            ' and goes no further, so it does not reach the runtime as an unhandled thread
            ' exception.
            RaiseEvent ThreadError(Me, New MessageEventArgs(String.Format("スレッドでエラーが発生しました。{0}", ex.Message)))
        Finally
            ' Runs on every exit path above, including an abort, so ThreadStopped pairs with each
            ' ThreadStarted.
            RaiseEvent ThreadStopped(Me, New EventArgs)
            RaiseEvent ThreadLog(Me, New MessageEventArgs(String.Format("スレッドを終了しました。")))
        End Try
    End Sub

#Region " IDisposable Support "
    ' 重複する呼び出しを検出するには

    Private disposedValue As Boolean = False        ' 重複する呼び出しを検出するには

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Final runs only on the first call, and the disposing argument is not consulted.
        If Not Me.disposedValue Then
            Final()
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' このコードは、破棄可能なパターンを正しく実装できるように Visual Basic によって追加されました。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' このコードを変更しないでください。クリーンアップ コードを上の Dispose(ByVal disposing As Boolean) に記述します。
        Dispose(True)
        ' Cleanup has already run, so the runtime is told not to finalize this object.
        GC.SuppressFinalize(Me)
    End Sub
#End Region

#End Region

End Class
