''' <summary>
''' Checks StringClient on its own. The first test binds port 0 to get a free port and then releases
''' it, so Connect finds no listener and returns False. The second test shows that SendOK reports
''' the bytes as unpadded hex, "10 2 " for &amp;H10 and &amp;H2, and that ByteSend after Disconnect
''' reports nothing.
''' </summary>
Public Class StringClientTests
    <Fact>
    Public Sub ConnectWithNoListenerReturnsFalse()
        Dim unused As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        unused.Start()
        Dim port As Integer = CType(unused.LocalEndpoint, Net.IPEndPoint).Port
        unused.Stop()
        Dim client As New StringClient(512, 1) With {.IP = "127.0.0.1", .Port = port}

        Assert.False(client.Connect())
    End Sub

    <Fact>
    Public Sub ByteSendReportsHexOnlyWhileConnected()
        Dim reported As New List(Of String)
        Using device As New LedBoardDevice
            Dim client As New StringClient(512, 1) With {.IP = "127.0.0.1", .Port = 7066}
            AddHandler client.SendOK, Sub(vIndex, vMsg) reported.Add(vMsg)
            Assert.True(client.Connect())
            client.ByteSend(New Byte() {&H10, &H2})
            client.Disconnect("done")
            client.ByteSend(New Byte() {&H10, &H2})
        End Using

        Assert.Equal(New String() {"10 2 "}, reported)
    End Sub
End Class
