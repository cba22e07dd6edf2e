' Stand-in for the camera's LED board, a device that is not rebuilt here. It listens on TCP port
' 7066 on every local address, reads each connection until the sender closes it and reports one
' line per connection: the local address the frame was sent to and the bytes in hex, for example
' "127.0.0.2 4C 31 0D 0A". It decodes nothing and answers nothing.

Public Class LedBoardListener
    Public Event FrameReceived(ByVal vLine As String)

    Private dListener As TcpListener

    Public Sub Start(ByVal vPort As Integer)
        dListener = New TcpListener(IPAddress.Any, vPort)
        dListener.Server.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
        dListener.Start()
        Dim acceptThread As New Thread(AddressOf AcceptLoop)
        acceptThread.IsBackground = True
        acceptThread.Start()
    End Sub

    Public Sub [Stop]()
        dListener.Stop()
    End Sub

    Private Sub AcceptLoop()
        Try
            Do
                Dim client As TcpClient = dListener.AcceptTcpClient()
                Dim readThread As New Thread(Sub() ReadFrame(client))
                readThread.IsBackground = True
                readThread.Start()
            Loop
        Catch ex As SocketException
            ' Stop closes the listener, which ends the wait for the next connection.
        End Try
    End Sub

    Private Sub ReadFrame(ByVal client As TcpClient)
        Dim received As New IO.MemoryStream
        Using client
            client.GetStream().CopyTo(received)
            Dim localIP As String = CType(client.Client.LocalEndPoint, IPEndPoint).Address.ToString()
            RaiseEvent FrameReceived(localIP & " " & BitConverter.ToString(received.ToArray()).Replace("-", " "))
        End Using
    End Sub
End Class

Module LedBoardProgram
    Sub Main()
        Dim board As New LedBoardListener
        AddHandler board.FrameReceived, AddressOf Console.WriteLine
        board.Start(7066)
        Console.WriteLine("LED board stand-in listening on port 7066")
        Thread.Sleep(Timeout.Infinite)
    End Sub
End Module
