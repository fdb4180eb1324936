Imports System.Threading

Namespace MessageNetwork
''' <summary>
''' Runs one network endpoint on a background loop, either a server or a client. Callers queue
''' outgoing changes, the loop sends them and applies incoming ones, and failed endpoints are torn
''' down and rebuilt with a growing delay.
''' </summary>
Public Class CMessageNetworkThread
    Inherits CThreadBase

#Region "イベント"
    ''' <summary>
    ''' Raised when the server cannot listen, send or close, or when sending the initial selector
    ''' data to a new client fails.
    ''' </summary>
    Public Event ServerError(ByVal sender As Object, ByVal e As CThreadBase.MessageEventArgs)
    Protected Overridable Sub OnServerError(ByVal e As CThreadBase.MessageEventArgs)
        RaiseEvent ServerError(Me, e)
    End Sub

    Public Event ClientError(ByVal sender As Object, ByVal e As CThreadBase.MessageEventArgs)
    Protected Overridable Sub OnClientError(ByVal e As CThreadBase.MessageEventArgs)
        RaiseEvent ClientError(Me, e)
    End Sub

    ''' <summary>
    ''' Carries human-readable connection messages (listen start/stop, client connect/disconnect)
    ''' built by the handlers at the end of the class.
    ''' </summary>
    Public Event NetworkLog(ByVal sender As Object, ByVal e As CThreadBase.MessageEventArgs)
    Protected Overridable Sub OnNetworkLog(ByVal e As CThreadBase.MessageEventArgs)
        RaiseEvent NetworkLog(Me, e)
    End Sub

    ''' <summary>
    ''' Raised once for each received message that passes the echo check in Action and has a
    ''' non-empty vid.
    ''' </summary>
    Public Event ActionOperation(ByVal sender As Object, ByVal e As OperationEventArgs)
    Protected Overridable Sub OnActionOperation(ByVal e As OperationEventArgs)
        RaiseEvent ActionOperation(Me, e)
    End Sub
#End Region

    ''' <summary>
    ''' Created and destroyed only inside Action; Nothing means "not running", which makes the next
    ''' tick (re)create it.
    ''' </summary>
    Private WithEvents mServer As CServer
    Private WithEvents mClient As CClient
    ''' <summary>
    ''' Source of the full current state pushed to each newly accepted client; may be Nothing, in
    ''' which case nothing is pushed.
    ''' </summary>
    Private mSelectorTable As SelectorTable

    Private mInterval As Integer = 100
    Private mHost As String = "127.0.0.1"
    Private mPort As Integer = 50000
    Private mUseServer As Boolean
    Private mUseClient As Boolean

    ''' <summary>
    ''' Filled by the ReceivedData handlers and drained by Action; every Enqueue and Dequeue is done
    ''' under a lock on the queue itself.
    ''' </summary>
    Private mRecvMessageDataQueue As New Queue(Of CMessageData)
    ''' <summary>
    ''' Filled by the public Enqueue methods and by the server relay, and drained once per tick by
    ''' Action.
    ''' </summary>
    Private mSendMessageDataQueue As New Queue(Of CMessageData)
    ''' <summary>
    ''' Set whenever Action dequeues a message to send, and cleared when a message from another
    ''' sender arrives; used to drop our own messages echoed back to us.
    ''' </summary>
    Private mSendFlag As Boolean = False

    ''' <summary>
    ''' Consecutive failure counts; besides flagging errors, they choose the reconnect delay through
    ''' GetWaitSec and are reset only by a successful start or by disabling the endpoint.
    ''' </summary>
    Private mServerErrorCount As Integer = 0
    Private mServerErrorMessage As String = ""
    Private mClientErrorCount As Integer = 0
    Private mClientErrorMessage As String = ""

    ''' <summary>
    ''' While True, Action closes both endpoints instead of creating them, then clears the flag once
    ''' both are gone so the next tick rebuilds them.
    ''' </summary>
    Private mReConnectFlag As Boolean = False

    ''' <summary>
    ''' Config must be applied before the selector table is stored; both fields are only read later
    ''' by the loop.
    ''' </summary>
    Public Sub New(ByVal config As CConfig, ByVal selectorTable As SelectorTable)
        SetConfig(config)
        mSelectorTable = selectorTable
    End Sub

    Public Sub SetConfig(ByVal config As CConfig)
        Dim changeFlag As Boolean = False

        With config.Network
            If .ServerFlag Then
                mUseClient = False

                If mUseServer Then
                    If mHost <> .ServerHost Then changeFlag = True
                    If mPort <> .ServerPort Then changeFlag = True
                End If

                mHost = .ServerHost
                mPort = .ServerPort
                mUseServer = True
            ElseIf .ClientFlag Then
                mUseServer = False

                If mUseClient Then
                    If mHost <> .ClientHost Then changeFlag = True
                    If mPort <> .ClientPort Then changeFlag = True
                End If

                mHost = .ClientHost
                mPort = .ClientPort
                mUseClient = True
            Else
                mUseServer = False
                mUseClient = False
            End If
        End With

        ' Assigned rather than OR-ed, so a pending ReConnect request is replaced by the outcome of
        ' this comparison.
        mReConnectFlag = changeFlag
    End Sub

    ''' <summary>
    ''' Minimum time in milliseconds between loop ticks; the loop polls every 50 ms, so the real
    ''' spacing is rounded up to that step.
    ''' </summary>
    Public Property Interval() As Integer
        Get
            Return mInterval
        End Get
        Set(ByVal value As Integer)
            mInterval = value
        End Set
    End Property

    Public Property IPAddress() As String
        Get
            Return mHost
        End Get
        Set(ByVal value As String)
            mHost = value
        End Set
    End Property

    Public Property Port() As Integer
        Get
            Return mPort
        End Get
        Set(ByVal value As Integer)
            mPort = value
        End Set
    End Property

    ''' <summary>
    ''' UseServer and IsServer read and write the same field, as do UseClient and IsClient; setting
    ''' these directly bypasses the exclusivity SetConfig enforces.
    ''' </summary>
    Public Property UseServer() As Boolean
        Get
            Return mUseServer
        End Get
        Set(ByVal value As Boolean)
            mUseServer = value
        End Set
    End Property

    Public Property UseClient() As Boolean
        Get
            Return mUseClient
        End Get
        Set(ByVal value As Boolean)
            mUseClient = value
        End Set
    End Property

    Public Property IsServer() As Boolean
        Get
            Return mUseServer
        End Get
        Set(ByVal value As Boolean)
            mUseServer = value
        End Set
    End Property

    Public Property IsClient() As Boolean
        Get
            Return mUseClient
        End Get
        Set(ByVal value As Boolean)
            mUseClient = value
        End Set
    End Property

    Public ReadOnly Property Server() As CServer
        Get
            Return mServer
        End Get
    End Property

    Public ReadOnly Property Client() As CClient
        Get
            Return mClient
        End Get
    End Property

    ''' <summary>
    ''' Serves as this node's sender name in outgoing messages and for echo detection; the server's
    ''' name takes priority, and "" is returned while neither endpoint exists.
    ''' </summary>
    Public ReadOnly Property ClientName() As String
        Get
            If mServer IsNot Nothing Then Return mServer.ServerName
            If mClient IsNot Nothing Then Return mClient.ClientName
            Return ""
        End Get
    End Property

    Public ReadOnly Property ServerErrorFlag() As Boolean
        Get
            Return mServerErrorCount > 0
        End Get
    End Property

    Public ReadOnly Property ServerErrorCount() As Integer
        Get
            Return mServerErrorCount
        End Get
    End Property

    Public ReadOnly Property ServerErrorMessage() As String
        Get
            Return mServerErrorMessage
        End Get
    End Property

    Public ReadOnly Property ClientErrorFlag() As Boolean
        Get
            Return mClientErrorCount > 0
        End Get
    End Property

    Public ReadOnly Property ClientErrorCount() As Integer
        Get
            Return mClientErrorCount
        End Get
    End Property

    Public ReadOnly Property ClientErrorMessage() As String
        Get
            Return mClientErrorMessage
        End Get
    End Property

#Region "操作依頼をキューにエンキュー"
    ''' <summary>
    ''' Both Enqueue methods build the same kind of message, so the receiver cannot tell them apart;
    ''' GetOperationItem turns either into a ChangeItemValue operation.
    ''' </summary>
    Public Sub EnqueueSendChangePlayerNameOperation(ByVal vid As String, _
                                                    ByVal playerName As String)
        ' ClientName is read now, so a message queued while no endpoint exists carries an empty
        ' sender name.
        Dim messageData As New CMessageData(ClientName, vid, playerName)
        EnqueueSendMessageData(messageData)
    End Sub

    Public Sub EnqueueSendChangeItemValueOperation(ByVal vid As String, _
                                                   ByVal itemValue As String)
        Dim messageData As New CMessageData(ClientName, vid, itemValue)
        EnqueueSendMessageData(messageData)
    End Sub
#End Region

    ''' <summary>
    ''' Only sets the flag; the actual close and re-create happen on the next ticks of Action.
    ''' </summary>
    Public Sub ReConnect()
        mReConnectFlag = True
    End Sub

    Private Sub EnqueueSendMessageData(ByVal messageData As CMessageData)
        SyncLock (mSendMessageDataQueue)
            mSendMessageDataQueue.Enqueue(messageData)
        End SyncLock
    End Sub

    Private Sub EnqueueRecvMessageData(ByVal messageData As CMessageData)
        SyncLock (mRecvMessageDataQueue)
            mRecvMessageDataQueue.Enqueue(messageData)
        End SyncLock
    End Sub

    ''' <summary>
    ''' Each tick runs in a fixed order: ensure or tear down the server, the same for the client,
    ''' send everything queued, apply everything received, then drop endpoints that failed. The
    ''' stopwatch is reset at the start of a tick and restarted at the end, so processing time is
    ''' not counted in the interval.
    ''' </summary>
    Protected Overrides Sub Action()
        Dim stopwatch As New Stopwatch
        stopwatch.Start()

        While Not Me.StopFlag
            If stopwatch.ElapsedMilliseconds >= mInterval Then
                stopwatch.Reset()

                If mUseServer AndAlso Not mReConnectFlag Then
                    If mServer Is Nothing Then
                        ' Backoff before a (re)listen, interrupted early when a stop is requested;
                        ' the StopFlag check right after avoids creating a server during shutdown.
                        Wait(GetWaitSec(mServerErrorCount))
                        If Me.StopFlag Then Exit While
                        Try
                            mServer = New CServer
                            mServer.Listen(mHost, mPort)

                            mServerErrorCount = 0
                            mServerErrorMessage = ""
                        Catch ex As Exception
                            ' Leaving mServer as Nothing makes the next tick retry, now with a
                            ' longer delay because the count went up.
                            mServer = Nothing
                            mServerErrorCount += 1
                            mServerErrorMessage = ex.Message
                            OnServerError(New CThreadBase.MessageEventArgs(ex.Message))
                        End Try
                    End If
                Else
                    ' Reached when the server is disabled or a reconnect is pending; the count is
                    ' reset so a later restart does not wait.
                    If mServer IsNot Nothing Then
                        mServer.Close()
                        mServer = Nothing
                    End If
                    mServerErrorCount = 0
                End If

                If mUseClient AndAlso Not mReConnectFlag Then
                    If mClient Is Nothing Then
                        Wait(GetWaitSec(mClientErrorCount))
                        If Me.StopFlag Then Exit While
                        Try
                            mClient = New CClient
                            mClient.Connect(mHost, mPort)

                            mClientErrorCount = 0
                            mClientErrorMessage = ""
                        Catch ex As Exception
                            mClient = Nothing
                            mClientErrorCount += 1
                            mClientErrorMessage = ex.Message
                            OnClientError(New CThreadBase.MessageEventArgs(ex.Message))
                        End Try
                    End If
                Else
                    If mClient IsNot Nothing Then
                        ' The client may already have closed itself (e.g. the server went away),
                        ' hence the IsClosed check before Close.
                        If Not mClient.IsClosed Then
                            mClient.Close()
                        End If
                        mClient = Nothing
                    End If
                    mClientErrorCount = 0
                End If

                ' Clearing the flag only after both endpoints are gone guarantees they are rebuilt
                ' with the current host and port.
                If mServer Is Nothing AndAlso mClient Is Nothing Then mReConnectFlag = False

                ' Count is read outside the lock; this is sound only because Action is the sole
                ' place that dequeues.
                While mSendMessageDataQueue.Count > 0
                    Dim messageData As CMessageData
                    SyncLock (mSendMessageDataQueue)
                        messageData = mSendMessageDataQueue.Dequeue
                    End SyncLock
                    Dim msg As String = messageData.Message

                    ' Set even if no endpoint exists to send on, so messages queued while offline
                    ' still arm the echo filter.
                    mSendFlag = True

                    ' A server broadcasts to all its clients; the client path is used only when
                    ' there is no server.
                    If mServer IsNot Nothing Then
                        Try
                            mServer.SendMessageToAllClients(msg)
                        Catch ex As Exception
                            mServerErrorCount += 1
                            mServerErrorMessage = ex.Message
                            OnServerError(New CThreadBase.MessageEventArgs(ex.Message))
                        End Try

                    ElseIf mClient IsNot Nothing Then
                        Try
                            mClient.SendMessage(msg)
                        Catch ex As Exception
                            mClientErrorCount += 1
                            mClientErrorMessage = ex.Message
                            OnClientError(New CThreadBase.MessageEventArgs(ex.Message))
                        End Try
                    End If
                End While

                While (mRecvMessageDataQueue.Count > 0)
                    Dim messageData As CMessageData
                    SyncLock (mRecvMessageDataQueue)
                        messageData = mRecvMessageDataQueue.Dequeue
                    End SyncLock

                    Dim operationItem As COperationItem
                    ' Echo filter: a message bearing our own name is ignored while mSendFlag is
                    ' set. For example, a client sends "A", the server relays it back, and the
                    ' client drops it; a later message from another node clears the flag and is
                    ' applied.
                    If messageData.ClientName = ClientName Then
                        If mSendFlag = False Then
                            operationItem = GetOperationItem(messageData)
                        Else
                            operationItem = Nothing
                        End If
                    Else
                        mSendFlag = False
                        operationItem = GetOperationItem(messageData)
                    End If
                    If operationItem IsNot Nothing Then
                        OnActionOperation(New OperationEventArgs(operationItem))
                    End If
                End While

                ' Any error since the last successful listen, including a failed send, closes the
                ' server here; the count is kept, so the next listen waits per GetWaitSec (count 2
                ' → 10 s).
                If mServerErrorCount > 0 AndAlso mServer IsNot Nothing Then
                    Try
                        mServer.Close()
                    Catch ex As Exception
                        OnServerError(New CThreadBase.MessageEventArgs(ex.Message))
                    End Try
                    mServer = Nothing
                End If

                ' Also catches a client closed by the remote side with no error counted; its count
                ' stays 0, so the reconnect happens without delay.
                If mClientErrorCount > 0 OrElse (mClient IsNot Nothing AndAlso mClient.IsClosed) Then
                    If mClient IsNot Nothing Then
                        Try
                            If Not mClient.IsClosed Then mClient.Close()
                        Catch ex As Exception
                            OnClientError(New CThreadBase.MessageEventArgs(ex.Message))
                        End Try
                        mClient = Nothing
                    End If
                End If

                stopwatch.Start()
            ElseIf Not stopwatch.IsRunning Then
                stopwatch.Start()
            End If

            Thread.Sleep(50)
        End While

        ' On stop, both endpoints are closed and close failures are ignored, since no further
        ' ticks will report them.
        stopwatch.Stop()

        If mClient IsNot Nothing Then
            Try
                If Not mClient.IsClosed Then mClient.Close()
            Catch ex As Exception
            End Try
            mClient = Nothing
        End If

        If mServer IsNot Nothing Then
            Try
                mServer.Close()
            Catch ex As Exception
            End Try
            mServer = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Delay in seconds for a given failure count: 0 or 1 → no wait (0 and -10 are skipped by
    ''' Wait), 2 → 10, 3 → 20, from 31 upward capped at 300.
    ''' </summary>
    Private Function GetWaitSec(ByVal number As Integer) As Integer
        Return Math.Min(300, (number - 1) * 10)
    End Function

    ''' <summary>
    ''' Sleeps in 50 ms steps so a stop request ends the wait within about 50 ms instead of after
    ''' the full delay.
    ''' </summary>
    Private Sub Wait(ByVal waitSec As Integer)
        If waitSec <= 0 Then Exit Sub

        Dim waitMillisec As Integer = waitSec * 1000

        Dim stopwatch As New Stopwatch
        stopwatch.Start()

        While Not Me.StopFlag
            If stopwatch.ElapsedMilliseconds >= waitMillisec Then Exit Sub
            Thread.Sleep(50)
        End While

        stopwatch.Stop()
    End Sub

    ''' <summary>
    ''' Only messages with a non-empty vid produce an operation, always of type ChangeItemValue with
    ''' TargetID = vid and Value = value; Nothing tells Action to skip the message.
    ''' </summary>
    Private Function GetOperationItem(ByVal messageData As CMessageData) As COperationItem
        Dim vid As String = messageData.Vid
        Dim value As String = messageData.Value

        If vid.Length > 0 Then
            Dim operationType As COperationItem.EOperationType
            operationType = COperationItem.EOperationType.ChangeItemValue

            Dim name As String
            name = COperationItem.GetOperationTypeText(operationType)

            Dim operationItem As New COperationItem(name, False, operationType)
            operationItem.TargetID = vid
            operationItem.Value = value
            Return operationItem
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Produces "Type,vid,value", using the enum member name; e.g. vid "A1" and value "5" give
    ''' "ChangeItemValue,A1,5". It carries no sender name.
    ''' </summary>
    Private Function GetMessage(ByVal operationType As COperationItem.EOperationType, _
                                ByVal vid As String, _
                                ByVal value As String) As String
        Return String.Format("{0},{1},{2}", operationType.ToString, vid, value)
    End Function

    Private Sub mServer_ListenStarted(ByVal sender As Object, _
                                      ByVal e As System.EventArgs) _
                              Handles mServer.ListenStarted
        Dim msg As String = String.Format("Listen({0})を開始しました", mServer.LocalEndPoint.ToString)
        OnNetworkLog(New CThreadBase.MessageEventArgs(msg))
    End Sub

    Private Sub mServer_ListenStopped(ByVal sender As Object, _
                                      ByVal e As System.EventArgs) _
                              Handles mServer.ListenStopped
        Dim msg As String = String.Format("Listen({0})を停止しました", mServer.LocalEndPoint.ToString)
        OnNetworkLog(New CThreadBase.MessageEventArgs(msg))
    End Sub

    ''' <summary>
    ''' Brings a new client up to date by sending it one message for each selector entry.
    ''' </summary>
    Private Sub mServer_AcceptedClient(ByVal sender As Object, _
                                       ByVal e As ServerEventArgs) _
                               Handles mServer.AcceptedClient
        Dim msg As String = String.Format("クライアント({0})が接続しました", e.Client.RemoteEndPoint.ToString)
        OnNetworkLog(New CThreadBase.MessageEventArgs(msg))

        Dim selectorTable As SelectorTable
        selectorTable = mSelectorTable
        If selectorTable IsNot Nothing Then
            Try
                Dim client As CClient = e.Client
                Dim selectorDatas As List(Of KeyValuePair(Of String, String))
                selectorDatas = selectorTable.GetAllSelectorData(True)
                For Each selectorData As KeyValuePair(Of String, String) In selectorDatas
                    client.SendMessage(GetMessage(COperationItem.EOperationType.ChangeItemValue, _
                                                  selectorData.Key, selectorData.Value))
                Next
            Catch ex As Exception
                OnServerError(New CThreadBase.MessageEventArgs(ex.Message))
            End Try
        End If
    End Sub

    Private Sub mServer_DisconnectedClient(ByVal sender As Object, _
                                           ByVal e As ServerEventArgs) _
                                   Handles mServer.DisconnectedClient
        Dim msg As String = String.Format("クライアント({0})が切断しました", e.Client.RemoteEndPoint.ToString)
        OnNetworkLog(New CThreadBase.MessageEventArgs(msg))
    End Sub

    ''' <summary>
    ''' The same message object goes into both queues: it is applied locally and relayed to the
    ''' clients by the next tick's send loop. The send loop runs before the receive loop, so
    ''' mSendFlag is set, but the sender's name differs from ours, so the message is still applied.
    ''' </summary>
    Private Sub mServer_ReceivedData(ByVal sender As Object, _
                                     ByVal e As ReceivedDataEventArgs) _
                             Handles mServer.ReceivedData
        Dim messageData As New CMessageData(e.ReceivedString)
        EnqueueRecvMessageData(messageData)
        EnqueueSendMessageData(messageData)
    End Sub

    Private Sub mClient_Connected(ByVal sender As Object, _
                                  ByVal e As System.EventArgs) _
                            Handles mClient.Connected
        Dim msg As String = String.Format("サーバー({0})に接続しました", mClient.RemoteEndPoint.ToString)
        OnNetworkLog(New CThreadBase.MessageEventArgs(msg))
    End Sub

    Private Sub mClient_Disconnected(ByVal sender As Object, _
                                     ByVal e As System.EventArgs) _
                               Handles mClient.Disconnected
        Dim msg As String = String.Format("サーバー({0})から切断しました", mClient.RemoteEndPoint.ToString)
        OnNetworkLog(New CThreadBase.MessageEventArgs(msg))
    End Sub

    ''' <summary>
    ''' A client only applies what it receives and never relays it.
    ''' </summary>
    Private Sub mClient_ReceivedData(ByVal sender As Object, _
                                     ByVal e As ReceivedDataEventArgs) _
                             Handles mClient.ReceivedData
        Dim messageData As New CMessageData(e.ReceivedString)
        EnqueueRecvMessageData(messageData)
    End Sub

End Class
End Namespace
