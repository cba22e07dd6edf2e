' Wraps one IPv4 TCP socket connection and reports everything it does through events that carry
' the instance's index. Connect opens the socket and a NetworkStream to the configured endpoint.
' While connected, StringSend and ByteSend add data to collections and raise SendOK, and LedSend
' writes bytes straight to the socket. Disconnect closes the stream and then the socket. A failed
' LedSend calls Disconnect itself.
Imports System.Net.Sockets
Imports System.IO
Imports System.Threading

Public Class StringClient
#Region "Com Interface"
    Public Const ClassId As String = "32CD2E9B-891A-47ED-B63F-260C538DA83D"
    Public Const InterfaceId As String = "549503B3-0B11-43BC-B671-F38F1150BBC2"
    Public Const EventsId As String = "F2A67723-7098-46B5-AD42-6D9B975A4B2C"
#End Region

    ''' <summary>
    ''' Passed as the first argument of every event, so one handler serving several instances can
    ''' tell which one raised it; the constructor overwrites the default of 1.
    ''' </summary>
    Private dIndex As Integer = 1
    Private dIP As String
    Private dPort As Integer
    Private dNStream As NetworkStream
    Private client As Socket
    ''' <summary>
    ''' Gates StringSend and ByteSend and picks the branch taken in Connect and Disconnect.
    ''' </summary>
    Private dConnected As Boolean
    Private dIngDate As Date = New Date()
    Private dFirst As Boolean
    Private dLocalIP As String
    Private dLoopFlag As Boolean = True
    ''' <summary>
    ''' Holds strings queued by StringSend; LedSend also locks on this object.
    ''' </summary>
    Private dSendDataS As New Microsoft.VisualBasic.Collection
    Private dSendDataB As New Microsoft.VisualBasic.Collection
    Private dReceiveBufferSize As Integer = 3
    Private dSendThread As Thread
    Private dAcceptThread As Thread
    Private dThread As Thread

    Private mArrData As Byte()

    Public Event ReceivedIP(ByVal vIndex As Integer, ByVal mIP As String)
    Public Event ReceivedBytes(ByVal vIndex As Integer, ByVal mByte As Byte())
    Public Event Disconnected(ByVal vIndex As Integer, ByVal mMsg As String)
    Public Event Connected(ByVal vIndex As Integer)
    Public Event SendOK(ByVal vIndex As Integer, ByVal vMsg As String)

    ''' <summary>
    ''' Sets a default endpoint; callers change it through IP and Port before calling Connect.
    ''' </summary>
    Sub New(ByVal vReceiveBufferSize As Integer, ByVal vIndex As Integer)
        MyBase.New()
        dIP = "203.0.113.10"
        dPort = 12000
        dConnected = False
        dIngDate = Now
        dFirst = True
        dReceiveBufferSize = vReceiveBufferSize
        dIndex = vIndex
    End Sub
    Public Property IP() As String
        Get
            IP = Me.dIP
        End Get
        Set(ByVal value As String)
            Me.dIP = value
        End Set
    End Property

    Public Property Port() As Integer
        Get
            Port = Me.dPort
        End Get
        Set(ByVal value As Integer)
            Me.dPort = value
        End Set
    End Property

    Public Property LocalIP() As String
        Get
            LocalIP = Me.dLocalIP
        End Get
        Set(ByVal value As String)
            Me.dLocalIP = value
        End Set
    End Property

    ''' <summary>
    ''' When not connected the string is dropped and no SendOK is raised.
    ''' </summary>
    Public Sub StringSend(ByVal mString As String)
        If dConnected = True Then
            dSendDataS.Add(mString)

            RaiseEvent SendOK(dIndex, mString)
        End If
    End Sub

    Public Sub ByteSend(ByVal mBytes As Byte())
        If dConnected = True Then
            dSendDataB.Add(mBytes)
            ' Reports the bytes as hex text through SendOK.
            ConvertMessage(mBytes)
        End If
    End Sub

    ''' <summary>
    ''' Hex adds no zero padding, so bytes 16 and 2 give "10 2 " with a trailing space; an empty
    ''' array gives an empty string.
    ''' </summary>
    Private Sub ConvertMessage(ByVal vBytes() As Byte)
        Dim vString As String = ""

        Dim iDataCount As Integer = vBytes.Length - 1

        For i As Integer = 0 To iDataCount Step 1
            vString = vString + Hex(vBytes(i)) + " "
        Next
        RaiseEvent SendOK(dIndex, vString)
    End Sub

    ''' <summary>
    ''' Returns True only after the socket connects; returns False if already connected or if socket
    ''' creation or connection throws.
    ''' </summary>
    Public Function Connect() As Boolean
        Dim result As Boolean = False

        Try
            If dConnected = False Then
                result = True

                ' The flag is raised before the socket is opened, so a second call during the
                ' attempt takes the False branch; the catch clears it again on failure.
                dConnected = True

                client = New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
                client.Connect(dIP, dPort)
                dNStream = New NetworkStream(client)

                RaiseEvent Connected(dIndex)

                result = True
            Else
                result = False
            End If
        Catch ex As System.Exception
            Me.dConnected = False
            dLoopFlag = False
            client.Close()
            client = Nothing

            result = False
        End Try

        Return result
    End Function

    ''' <summary>
    ''' If already disconnected, only Disconnected is raised; otherwise each cleanup step has its
    ''' own Try, so a failing step does not stop the later ones.
    ''' </summary>
    Public Sub Disconnect(ByVal vMsg As String)
        Try
            If dConnected = False Then
                RaiseEvent Disconnected(dIndex, vMsg)
                Exit Sub
            End If

            dConnected = False
            dFirst = True

            Try
                dNStream.Flush()
            Catch ex As Exception
                ' Each cleanup failure is reported through SendOK with a distinct two-letter
                ' prefix and the stack trace, so the failing step can be told apart.
                RaiseEvent SendOK(dIndex, "AA::" & ex.StackTrace)
            End Try
            Try
                Me.dNStream.Close()
            Catch ex As Exception
                RaiseEvent SendOK(dIndex, "BB::" & ex.StackTrace)
            End Try
            Try
                Me.dNStream = Nothing
            Catch ex As Exception
                RaiseEvent SendOK(dIndex, "ZZ::" & ex.StackTrace)
            End Try

            Try
                client.Close()
            Catch ex As Exception
                RaiseEvent SendOK(dIndex, "CC::" & ex.StackTrace)
            End Try

            Try
                client = Nothing
            Catch ex As Exception
                RaiseEvent SendOK(dIndex, "DD::" & ex.StackTrace)
            End Try

        Catch ex As Exception
            RaiseEvent Disconnected(dIndex, vMsg)
        End Try

        RaiseEvent Disconnected(dIndex, vMsg)
    End Sub

    Private Function EDisplaySendOK()

        ' New Byte(10) has an upper bound of 10, so the array holds 11 elements.
        mArrData = New Byte(10) {&H10, &H2, &H0, &H0, &H3, &H45, &H0, &H0, &H10, &H3, &H0}
        ByteSend(mArrData)
    End Function

    ''' <summary>
    ''' Sends on the socket directly, bypassing the collections; the lock serialises concurrent
    ''' callers, and any failure, including having no socket, leads to Disconnect with the stack
    ''' trace.
    ''' </summary>
    Public Function LedSend(ByVal m_arrByte As Byte())
        Try
            SyncLock dSendDataS
                client.Send(m_arrByte)
            End SyncLock
        Catch ex As Exception
            Disconnect("[SendObject::""][" & ex.StackTrace & "]")
        End Try
    End Function


End Class
