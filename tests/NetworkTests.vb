''' <summary>
''' Runs a server and a client CMessageNetworkThread in one process over loopback and checks that an
''' operation sent from either side arrives at the other. Each side's ActionOperation event pushes
''' the received COperationItem into a BlockingCollection, and the test thread waits on that
''' collection with a timeout. The order matters: the server must be listening and the client
''' accepted before anything is sent. Finally stops both threads whatever happens.
''' </summary>
Public Class NetworkTests

    <Fact>
    Public Sub ValueChangesArriveOnTheOtherSideInBothDirections()
        ' Port 0 lets the system pick a free port. The listener is stopped at once, so the server
        ' can bind to that port.
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, Net.IPEndPoint).Port
        listener.Stop()

        Dim serverConfig As New CConfig
        serverConfig.Network.ServerFlag = True
        serverConfig.Network.ServerHost = "127.0.0.1"
        serverConfig.Network.ServerPort = port
        Dim clientConfig As New CConfig
        clientConfig.Network.ClientFlag = True
        clientConfig.Network.ClientHost = "127.0.0.1"
        clientConfig.Network.ClientPort = port

        Dim server As New MessageNetwork.CMessageNetworkThread(serverConfig, Nothing)
        Dim client As New MessageNetwork.CMessageNetworkThread(clientConfig, Nothing)
        Dim atServer As New Collections.Concurrent.BlockingCollection(Of COperationItem)
        Dim atClient As New Collections.Concurrent.BlockingCollection(Of COperationItem)
        AddHandler server.ActionOperation, Sub(s, e) atServer.Add(e.OperationItem)
        AddHandler client.ActionOperation, Sub(s, e) atClient.Add(e.OperationItem)
        Try
            server.Start()
            ' SpinUntil returns False after 5000 ms without success, which fails the assert
            ' instead of waiting forever.
            Assert.True(Threading.SpinWait.SpinUntil(Function() server.Server IsNot Nothing AndAlso
                server.Server.ServerState = MessageNetwork.EServerState.Listening, 5000))
            client.Start()
            ' The client counts as connected once it has a name and the server lists exactly one
            ' accepted client.
            Assert.True(Threading.SpinWait.SpinUntil(Function() client.ClientName <> "" AndAlso
                server.Server.AcceptedClients.Length = 1, 5000))

            ' The value keeps its commas and its non-ASCII text on the wire.
            Dim item As COperationItem = Nothing
            ' A value with commas and non-ASCII text must arrive unchanged, as a ChangeItemValue
            ' operation aimed at the same ID.
            server.EnqueueSendChangeItemValueOperation("{Sel.Item}", "第一試合,2,3")
            Assert.True(atClient.TryTake(item, 5000))
            Assert.Equal(COperationItem.EOperationType.ChangeItemValue, item.OperationType)
            Assert.Equal("{Sel.Item}", item.TargetID)
            Assert.Equal("第一試合,2,3", item.Value)

            ' For a player-name change, only the target ID and the value are checked.
            client.EnqueueSendChangePlayerNameOperation("{PlayerSelector1}", "プレイヤーＢ")
            Assert.True(atServer.TryTake(item, 5000))
            Assert.Equal("{PlayerSelector1}", item.TargetID)
            Assert.Equal("プレイヤーＢ", item.Value)
        Finally
            client.Stop()
            server.Stop()
            ' The wait for both threads to stop is not asserted. It gives them up to 5 s to finish
            ' before the test ends.
            Threading.SpinWait.SpinUntil(Function() Not client.IsRunning AndAlso Not server.IsRunning, 5000)
        End Try
    End Sub

End Class
