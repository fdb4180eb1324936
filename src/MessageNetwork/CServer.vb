' Runs an IPv4 TCP server that listens on a host and port, accepts clients asynchronously, keeps
' them in a synchronized list and passes their events on. Each accept finishes in AcceptCallback,
' which wraps the socket through CreateClient, applies MaxClients, subscribes to the client's
' events, raises AcceptedClient and then starts the next accept. Close stops the listening socket
' and then closes every client. The listening socket is dropped for good, so an instance listens
' at most once. The listening socket is guarded by a lock on the instance, and the client list by
' its SyncRoot.
Imports System.Net
Imports System.Net.Sockets                      ' Socket

Namespace MessageNetwork
''' <summary>
''' Carries a received string together with the client it came from. CServer builds a new one with
''' the sending client when it passes on a client's ReceivedData.
''' </summary>
Public Class ReceivedDataEventArgs
    Inherits EventArgs
    Private mClient As CClient
    Private mReceivedString As String

    Public ReadOnly Property Client() As CClient
        Get
            Return mClient
        End Get
    End Property
    Public ReadOnly Property ReceivedString() As String
        Get
            Return mReceivedString
        End Get
    End Property

    Public Sub New(ByVal c As CClient, ByVal s As String)
        mClient = c
        mReceivedString = s
    End Sub
End Class

Public Class ServerEventArgs
    Private mClient As CClient
    Public ReadOnly Property Client() As CClient
        Get
            Return mClient
        End Get
    End Property
    Public Sub New(ByVal client As CClient)
        mClient = client
    End Sub
End Class

Public Class CServer
    Implements IDisposable

    ' サーバー停止
    Public Event ListenStopped As ListenStoppedEventHandler
    Public Delegate Sub ListenStoppedEventHandler(ByVal sender As Object, ByVal e As EventArgs)
    Protected Overridable Sub OnListenStopped(ByVal e As EventArgs)
        RaiseEvent ListenStopped(Me, e)
    End Sub

    ' クライアントからの受信
    Public Event ReceivedData As ReceivedDataEventHandler
    Protected Overridable Sub OnReceivedData(ByVal e As ReceivedDataEventArgs)
        RaiseEvent ReceivedData(Me, e)
    End Sub

    ' 監視
    Public Event ListenStarted As ListenStartedEventHandler
    Public Delegate Sub ListenStartedEventHandler(ByVal sender As Object, ByVal e As EventArgs)
    Protected Overridable Sub OnListenStarted(ByVal e As EventArgs)
        RaiseEvent ListenStarted(Me, e)
    End Sub

    ' クライアントの接続
    Public Event AcceptedClient As ServerEventHandler
    Protected Overridable Sub OnAcceptedClient(ByVal e As ServerEventArgs)
        RaiseEvent AcceptedClient(Me, e)
    End Sub

    ' クライアントの切断
    Public Event DisconnectedClient As ServerEventHandler
    Protected Overridable Sub OnDisconnectedClient(ByVal e As ServerEventArgs)
        RaiseEvent DisconnectedClient(Me, e)
    End Sub

    ' クライアントの接続待受用ソケット
    Private mServer As Socket
    Protected ReadOnly Property Server() As Socket
        Get
            Return mServer
        End Get
    End Property

    ' サーバーの状態
    Protected mServerState As EServerState
    Public ReadOnly Property ServerState() As EServerState
        Get
            Return mServerState
        End Get
    End Property

    ' 監視アドレス情報
    Private mSocketEP As IPEndPoint
    Public ReadOnly Property LocalEndPoint() As IPEndPoint
        Get
            Return mSocketEP
        End Get
    End Property

    ' 監視サーバー名 (localhost:12345)
    Private mServerName As String = ""
    Public ReadOnly Property ServerName() As String
        Get
            Return mServerName
        End Get
    End Property

    ' 接続済みクライアント
    Protected mAcceptedClients As ArrayList
    Public Overridable ReadOnly Property AcceptedClients() As CClient()
        Get
            ' ToArray copies into a new array, so the result is a snapshot that later connects and
            ' disconnects do not change.
            Return DirectCast(mAcceptedClients.ToArray(GetType(CClient)), CClient())
        End Get
    End Property

    ' 最大クライアント (既定 = 100)
    Private mMaxClients As Integer = 100
    ''' <summary>
    ''' It is compared with the current count before each new client is added, so at a limit of 100
    ''' the 101st connection is closed at once.
    ''' </summary>
    Public Property MaxClients() As Integer
        Get
            Return mMaxClients
        End Get
        Set(ByVal Value As Integer)
            mMaxClients = Value
        End Set
    End Property


    Public Sub New()
        mServer = New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
        ' The synchronized wrapper locks its SyncRoot for each single call. Loops over several
        ' items take that lock themselves.
        mAcceptedClients = ArrayList.Synchronized(New ArrayList())
    End Sub

    Public Sub Listen(ByVal host As String, ByVal port As Integer, ByVal backlog As Integer)
        ' StopListen sets mServer to Nothing, so any Listen after Close or Dispose throws.
        If (mServer Is Nothing) Then Throw New ApplicationException("破棄されています。")

        ' Returns quietly unless the state is still None, so a second call while listening does
        ' nothing.
        If (Me.ServerState <> EServerState.None) Then Exit Sub

        ' Any other host uses its first IPv4 address. If it has none, Array.Find returns Nothing
        ' and creating the endpoint throws.
        If (host = "0.0.0.0") Then
            mSocketEP = New IPEndPoint(Dns.Resolve(host).AddressList(0), port)
        Else
            ' The first IPv4 address, as the socket and CClient are IPv4; "localhost" may resolve to
            ' ::1 first.
            mSocketEP = New IPEndPoint(Array.Find(Dns.GetHostAddresses(host), Function(a) a.AddressFamily = AddressFamily.InterNetwork), port)
        End If
        ' If Bind throws, for example because the port is in use, the state stays None.
        mServer.Bind(mSocketEP)
        SetServerName(mSocketEP)

        mServer.Listen(backlog)
        mServerState = EServerState.Listening
        ' Only one accept is pending at a time. AcceptCallback starts the next one after handling
        ' each connection.
        mServer.BeginAccept(AddressOf AcceptCallback, Nothing)

        OnListenStarted(New EventArgs())
    End Sub
    Public Sub Listen(ByVal host As String, ByVal port As Integer)
        Me.Listen(host, port, 100)
    End Sub

    Public Overridable Sub SendMessageToAllClients(ByVal message As String)
        ' 改行を消す (改行はプロトコルに使用するため)
        message = message.Replace(vbCrLf, "")
        ' データ送信
        Me.SendToAllClients(message)
    End Sub

    Protected Overridable Sub SendErrorMessage(ByVal client As CClient, ByVal message As String)
        ' エラー通知
        client.SendMessage(message)
    End Sub

    Private Sub StopListen()
        ' 接続待受用ソケットの停止
        ' (Close() を実行した次の瞬間に OS 側で破棄されるまでの間に AcceptCallback() が実行されることがある)
        SyncLock (Me)
            If (mServer Is Nothing) Then Exit Sub
            mServer.Close()
            mServer = Nothing
            mServerState = EServerState.Stopped
        End SyncLock
        Me.SetServerName(Nothing)
        OnListenStopped(New EventArgs())
    End Sub
    ''' <summary>
    ''' The listener stops first, so no further accept is started while the clients are being
    ''' closed.
    ''' </summary>
    Public Sub Close()
        ' 接続待受用ソケットを破棄する
        Me.StopListen()

        ' 接続中クライアントをすべて破棄する
        Me.CloseAllClients()
    End Sub

    ''' <summary>
    ''' Removing first means a later Remove from client_Disconnected finds nothing and has no
    ''' effect.
    ''' </summary>
    Public Sub CloseClient(ByVal client As CClient)
        ' 接続中クライアントから削除する
        mAcceptedClients.Remove(client)

        ' 切断
        client.Close()
    End Sub

    Public Sub CloseAllClients()
        ' 接続中クライアントをすべて破棄する
        SyncLock (mAcceptedClients.SyncRoot)
            ' Always takes item 0 because CloseClient removes it. The lock is reentrant, so
            ' CloseClient's own Remove on this thread does not block.
            While (mAcceptedClients.Count > 0)
                Me.CloseClient(CType(mAcceptedClients.Item(0), CClient))
            End While
        End SyncLock
    End Sub

    Protected Sub SendToAllClients(ByVal message As String)
        ' 接続中クライアントの全てに、同じデータを送信する
        SyncLock (mAcceptedClients.SyncRoot)
            ' The whole loop holds SyncRoot, so connects and disconnects on other threads wait and
            ' the indexes stay valid.
            For index As Integer = 0 To mAcceptedClients.Count - 1
                Dim client As CClient = CType(mAcceptedClients.Item(index), CClient)
                client.Send(message)
            Next
        End SyncLock
    End Sub
    Private Sub SetServerName(ByVal localEndPoint As IPEndPoint)
        ' 自身の監視条件を文字列にする (localhost:12345)
        If (localEndPoint IsNot Nothing) Then
            Me.mServerName = String.Format("{0}:{1}", localEndPoint.Address, localEndPoint.Port)
        Else
            Me.mServerName = ""
        End If
    End Sub

    Protected Overridable Function CreateClient(ByVal socket As Socket) As CClient
        ' 接続クライアントを生成する
        Return New CClient(socket)
    End Function
    Private Sub AcceptCallback(ByVal ar As IAsyncResult)
        ' 非同期に新しいクライアントソケットを作る
        Dim newSocket As Socket = Nothing
        Try
            SyncLock (Me)
                ' Once the listening socket is closed this fails, since mServer may already be
                ' Nothing. Close then runs again, finds StopListen already done, and only empties
                ' the client list.
                newSocket = Me.mServer.EndAccept(ar)
            End SyncLock
        Catch ex As Exception
            ' サーバー終了
            Me.Close()
            Exit Sub
        End Try

        ' The client is created before the limit check, so CreateClient overrides also see
        ' connections that are then refused.
        Dim client As CClient = Me.CreateClient(newSocket)
        If (Me.mAcceptedClients.Count >= Me.MaxClients) Then
            ' 接続数を超えていたら切断
            client.Close()
        Else
            ' 接続クライアントに登録
            Me.mAcceptedClients.Add(client)
            ' Handlers are attached only to accepted clients, so refused clients raise nothing
            ' here.
            AddHandler client.Disconnected, AddressOf client_Disconnected
            AddHandler client.ReceivedData, AddressOf client_ReceivedData

            ' 接続通知
            OnAcceptedClient(New ServerEventArgs(client))
            ' An AcceptedClient handler may close the client, for example through CloseClient, and
            ' then receiving does not start.
            If (client.IsClosed = False) Then
                ' データ受信
                client.StartReceive()
            End If
        End If

        ' 非同期のクライアント受信を繰り返す
        SyncLock (Me)
            ' Accepting continues only while the listener exists, so after StopListen the loop
            ' ends here.
            If (Me.mServer IsNot Nothing) Then
                Me.mServer.BeginAccept(AddressOf Me.AcceptCallback, Nothing)
            End If
        End SyncLock
    End Sub

    Private Sub client_Disconnected(ByVal sender As Object, ByVal e As EventArgs)
        ' 接続クライアントから削除する
        Me.mAcceptedClients.Remove(DirectCast(sender, CClient))

        ' 切断通知
        OnDisconnectedClient(New ServerEventArgs(DirectCast(sender, CClient)))
    End Sub

    Private Sub client_ReceivedData(ByVal sender As Object, ByVal e As ReceivedDataEventArgs)
        ' Passes the event on with the sender, cast to CClient, as its client in place of the
        ' client that e carried.
        OnReceivedData(New ReceivedDataEventArgs(DirectCast(sender, CClient), e.ReceivedString))
    End Sub

    ' // IDisposable メンバー //

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        ' Disposing is the same as calling Close.
        Me.Close()
    End Sub
End Class
End Namespace
