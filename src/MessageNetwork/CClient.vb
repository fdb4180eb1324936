Imports System.Net
Imports System.Net.Sockets                      ' Socket

Namespace MessageNetwork
''' <summary>
''' One TCP connection. A message is one line ended by CR LF, in UTF-8 at both ends.
''' </summary>
Public Class CClient

    ' 接続
    Public Event Connected(ByVal sender As Object, ByVal e As EventArgs)
    ' 切断
    Public Event Disconnected(ByVal sender As Object, ByVal e As EventArgs)
    ' 受信 (1行ごと)
    Public Event ReceivedData As ReceivedDataEventHandler

    ''' <summary>
    ''' Set by the socket constructor or by Connect. Close sets it to Nothing, and ReceiveCallback
    ''' checks for that to see that the connection is gone.
    ''' </summary>
    Private mSocket As Socket
    ''' <summary>
    ''' Checked and set under the lock on Me in Close, so the shutdown and the Disconnected event
    ''' happen at most once per instance.
    ''' </summary>
    Private mClosed As Boolean = False
    Private mRemoteEndPoint As EndPoint
    Private mClientName As String = ""
    ''' <summary>
    ''' Each BeginReceive fills this array from index 0. The callback scans it before it posts the
    ''' next read, so only one read uses it at a time.
    ''' </summary>
    Private mReceiveBuffer(4095) As Byte
    ''' <summary>
    ''' Holds the bytes of the unfinished line across reads, so a line split over two reads is
    ''' joined. Decoding waits for the LF, so a UTF-8 character split between reads still decodes
    ''' whole.
    ''' </summary>
    Private mLineBuffer As New List(Of Byte)
    Private mEncoding As System.Text.Encoding = System.Text.Encoding.UTF8

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Sets the end points but does not start receiving. The caller must call StartReceive.
    ''' </summary>
    Public Sub New(ByVal socket As Socket)
        mSocket = socket
        SetEndPoints()
    End Sub

    Public ReadOnly Property IsClosed() As Boolean
        Get
            Return mClosed
        End Get
    End Property

    ' 接続先 (切断後も読める)
    Public ReadOnly Property RemoteEndPoint() As EndPoint
        Get
            Return mRemoteEndPoint
        End Get
    End Property

    ' 自身の名前 (127.0.0.1:12345)
    Public ReadOnly Property ClientName() As String
        Get
            Return mClientName
        End Get
    End Property

    Public Sub Connect(ByVal host As String, ByVal port As Integer)
        mSocket = New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
        Try
            mSocket.Connect(host, port)
        Catch
            mSocket.Close()
            Throw
        End Try
        SetEndPoints()
        ' Raised before the first read is posted, so no ReceivedData can come before the Connected
        ' handlers run.
        RaiseEvent Connected(Me, New EventArgs())
        StartReceive()
    End Sub

    Private Sub SetEndPoints()
        mRemoteEndPoint = mSocket.RemoteEndPoint
        Dim localEndPoint As IPEndPoint = DirectCast(mSocket.LocalEndPoint, IPEndPoint)
        ' ClientName comes from the local end point, not the remote one.
        mClientName = String.Format("{0}:{1}", localEndPoint.Address, localEndPoint.Port)
    End Sub

    Public Sub StartReceive()
        Try
            ' A failure to start a read closes the connection instead of throwing to the caller.
            mSocket.BeginReceive(mReceiveBuffer, 0, mReceiveBuffer.Length, SocketFlags.None, AddressOf ReceiveCallback, Nothing)
        Catch ex As Exception
            Me.Close()
        End Try
    End Sub

    Private Sub ReceiveCallback(ByVal ar As IAsyncResult)
        ' 例外はプロセスを終了させず、接続を閉じる
        Try
            ' Read into a local once, so a Close on another thread that clears mSocket cannot
            ' cause a null use between the check and EndReceive.
            Dim socket As Socket = mSocket
            If socket Is Nothing Then Exit Sub
            Dim length As Integer = socket.EndReceive(ar)
            If length = 0 Then
                ' 相手が切断した
                Me.Close()
                Exit Sub
            End If

            For i As Integer = 0 To length - 1
                If mReceiveBuffer(i) = 10 Then
                    Dim lineLength As Integer = mLineBuffer.Count
                    ' Example: the bytes 65, 66, 13, 10 leave 65, 66, 13 in the buffer at the LF.
                    ' lineLength drops from 3 to 2 and the line is "AB". A bare LF also ends a
                    ' line, and a lone LF raises an empty string.
                    If lineLength > 0 AndAlso mLineBuffer(lineLength - 1) = 13 Then lineLength -= 1
                    Dim line As String = mEncoding.GetString(mLineBuffer.ToArray(), 0, lineLength)
                    mLineBuffer.Clear()
                    ' Raised on the thread that runs this callback. The next read waits until the
                    ' handlers return.
                    RaiseEvent ReceivedData(Me, New ReceivedDataEventArgs(Me, line))
                Else
                    mLineBuffer.Add(mReceiveBuffer(i))
                End If
            Next

            ' The next read is posted only after every complete line in this chunk has been
            ' raised, so lines keep their order.
            Me.StartReceive()
        Catch ex As Exception
            ' Disconnected handlers run inside Close. The inner Try keeps an exception from them
            ' from leaving the callback.
            Try
                Me.Close()
            Catch
            End Try
        End Try
    End Sub

    ' 1行として送信する
    Public Sub Send(ByVal message As String)
        ' Line breaks inside message are sent as they are, so the receiver sees extra lines.
        ' SendMessage strips them first.
        Dim data() As Byte = mEncoding.GetBytes(message & vbCrLf)
        ' Serializes Send calls made from several threads. The receive path never takes this lock.
        SyncLock (mReceiveBuffer)
            mSocket.Send(data)
        End SyncLock
    End Sub

    Public Sub SendMessage(ByVal message As String)
        ' 改行を消す (改行はプロトコルに使用するため)
        Me.Send(message.Replace(vbCr, "").Replace(vbLf, ""))
    End Sub

    Public Sub Close()
        Dim socket As Socket
        ' The check and the set together let only the first caller get past, even when the
        ' callback and user code close at the same time.
        SyncLock (Me)
            If mClosed Then Exit Sub
            mClosed = True
            socket = mSocket
            mSocket = Nothing
        End SyncLock

        If socket IsNot Nothing Then
            Try
                ' Shutdown can throw on a socket that is not connected. The error is ignored so
                ' that Close still runs.
                socket.Shutdown(SocketShutdown.Both)
            Catch
            End Try
            socket.Close()
        End If
        ' Raised outside the lock, and only by the call that did the close.
        RaiseEvent Disconnected(Me, New EventArgs())
    End Sub

End Class
End Namespace
