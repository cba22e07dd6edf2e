' Drives a networked lamp controller by opening a connection to the camera's IP on port 7066,
' sending one fixed-layout byte frame and closing the connection again. Callers set CameraIP,
' LampNo and the colour or level properties first, then call a lighting method. Each lighting
' method runs LEDBoard_Init, fills a local byte array that ends in 13 and 10, hands it to LedSend
' and calls LED_destroy. Nothing is sent when the connect fails. With LampNo "ALL" a method sends
' one frame per lamp and closes and reopens the connection between frames. The shared m_bLEDConn
' flag is rewritten by each connect attempt, and it decides both whether a later frame is sent and
' whether LED_destroy disconnects.
#Region "clsLamp Class"
Public Class clsLamp
#Region "변수 정의"

    ''' <summary>
    ''' Set only by LEDBoard_Init, and only when the IP is non-empty. LED_destroy does not clear it,
    ''' so after a session it stays True until the next connect attempt rewrites it. It gates
    ''' LED_destroy and the repeated sends in the "ALL" branches.
    ''' </summary>
    Private m_bLEDConn As Boolean = False

    ''' <summary>
    ''' Replaced with a fresh StringClient on every LEDBoard_Init call and set to Nothing by
    ''' LED_destroy after a disconnect, so it can only be used between those two calls.
    ''' </summary>
    Private WithEvents m_clientString As StringClient

#Region "조명정보"

    Const LightGreen As String = "&H31"

    Const LightGR As String = "&H33"

    Const LightRED As String = "&H32"

    Const LightOFF As String = "&H30"

    ''' <summary>
    ''' Every lighting method except LightON(strIP, StrColor) passes this address to LEDBoard_Init.
    ''' An empty value makes each of those methods return without sending anything.
    ''' </summary>
    Private m_strCameraIP As String = ""

    ''' <summary>
    ''' Passed through CByte when a frame is built, so it must parse to 0 to 255; "&amp;H32" and
    ''' "50" give the same byte. A value that does not parse throws after the connection is opened;
    ''' LED_destroy still closes it before the exception reaches the caller.
    ''' </summary>
    Private m_strLEDColor As String = ""

    ''' <summary>
    ''' Picks the lamp code in LightON, UserLightON, UserColorMemory and LightONAll. The match is
    ''' exact, so "all" or " 1" matches no Case, and the array is then sent with its
    ''' zero-initialised bytes.
    ''' </summary>
    Private m_strLampNo As String = ""

#End Region

#End Region

#Region "조명정보"
    ''' <summary>
    ''' 카메라 ID
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property CameraIP() As String

        Get

            Return m_strCameraIP

        End Get
        Set(ByVal value As String)
            ' Stored as given. An empty or unreachable address only shows up later, when the
            ' connect attempt fails and nothing is sent.
            m_strCameraIP = value
        End Set
    End Property

    ''' <summary>
    ''' LED 색상 정보
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property LEDColor() As String

        Get

            Return m_strLEDColor

        End Get
        Set(ByVal value As String)
            ' Not validated here; a colour that CByte cannot parse only fails when a frame is
            ' built.
            m_strLEDColor = value
        End Set
    End Property

    ''' <summary>
    ''' 조명 위치
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property LampNo() As String

        Get

            Return m_strLampNo

        End Get
        Set(ByVal value As String)
            ' Not validated; only the exact strings listed in each method's Select Case produce a
            ' lamp code.
            m_strLampNo = value
        End Set
    End Property

#Region "화염지문 데이터"
    ''' <summary>
    ''' Colour bytes for LightFire's frame, placed at indexes 1 and 2. Like LEDColor, they must
    ''' parse through CByte to a value from 0 to 255.
    ''' </summary>
    Dim m_strFireLEDColor1 As String = ""

    Dim m_strFireLEDColor2 As String = ""

    Property FireLEDColor1() As String

        Get

            Return m_strFireLEDColor1

        End Get
        Set(ByVal values As String)
            ' Stored unparsed; the range check happens in LightFire's CByte call.
            m_strFireLEDColor1 = values
        End Set
    End Property

    Property FireLEDColor2() As String

        Get

            Return m_strFireLEDColor2

        End Get
        Set(ByVal values As String)
            m_strFireLEDColor2 = values
        End Set
    End Property
#End Region

#Region "조명밝기 정보"
    ''' <summary>
    ''' 수동 조명제어시 메모리저장을 위한 선언
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_btRedLevel1 As Byte

    ''' <summary>
    ''' Together with m_btRedLevel1 and m_btBlueLevel1, this is the only level UserLightON sends,
    ''' whatever LampNo says. UserColorMemory and UserFireLightON also put level 1 first in their
    ''' frames.
    ''' </summary>
    Dim m_btGreenLevel1 As Byte

    Dim m_btBlueLevel1 As Byte

    ''' <summary>
    ''' Level 2 is read by UserColorMemory and UserFireLightON.
    ''' </summary>
    Dim m_btRedLevel2 As Byte

    Dim m_btGreenLevel2 As Byte

    Dim m_btBlueLevel2 As Byte

    ''' <summary>
    ''' Levels 3 to 6 reach the controller only through UserColorMemory's 22-byte preset frame.
    ''' </summary>
    Dim m_btRedLevel3 As Byte

    Dim m_btGreenLevel3 As Byte

    Dim m_btBlueLevel3 As Byte

    Dim m_btRedLevel4 As Byte

    Dim m_btGreenLevel4 As Byte

    Dim m_btBlueLevel4 As Byte

    Dim m_btRedLevel5 As Byte

    Dim m_btGreenLevel5 As Byte

    Dim m_btBlueLevel5 As Byte

    Dim m_btRedLevel6 As Byte

    Dim m_btGreenLevel6 As Byte

    Dim m_btBlueLevel6 As Byte

    ''' <summary>
    ''' Each level property exposes a Byte field as a String. The setter converts implicitly, so
    ''' "&amp;H32" and "50" both store 50, and reading back gives "50". Text that is not a number,
    ''' or a number outside 0 to 255, throws at assignment rather than when a frame is sent.
    ''' </summary>
    Property RedLevel1() As String

        Get

            Return m_btRedLevel1

        End Get
        Set(ByVal value As String)
            m_btRedLevel1 = value
        End Set
    End Property

    Property GreenLevel1() As String

        Get

            Return m_btGreenLevel1

        End Get
        Set(ByVal value As String)
            m_btGreenLevel1 = value
        End Set
    End Property

    Property BlueLevel1() As String

        Get

            Return m_btBlueLevel1

        End Get
        Set(ByVal value As String)
            m_btBlueLevel1 = value
        End Set
    End Property

    Property RedLevel2() As String

        Get

            Return m_btRedLevel2

        End Get
        Set(ByVal value As String)
            m_btRedLevel2 = value
        End Set
    End Property

    Property GreenLevel2() As String

        Get

            Return m_btGreenLevel2

        End Get
        Set(ByVal value As String)
            m_btGreenLevel2 = value
        End Set
    End Property

    Property BlueLevel2() As String

        Get

            Return m_btBlueLevel2

        End Get
        Set(ByVal value As String)
            m_btBlueLevel2 = value
        End Set
    End Property

    Property RedLevel3() As String

        Get

            Return m_btRedLevel3

        End Get
        Set(ByVal value As String)
            m_btRedLevel3 = value
        End Set
    End Property

    Property GreenLevel3() As String

        Get

            Return m_btGreenLevel3

        End Get
        Set(ByVal value As String)
            m_btGreenLevel3 = value
        End Set
    End Property

    Property BlueLevel3() As String

        Get

            Return m_btBlueLevel3

        End Get
        Set(ByVal value As String)
            m_btBlueLevel3 = value
        End Set
    End Property

    Property RedLevel4() As String

        Get

            Return m_btRedLevel4

        End Get
        Set(ByVal value As String)
            m_btRedLevel4 = value
        End Set
    End Property

    Property GreenLevel4() As String

        Get

            Return m_btGreenLevel4

        End Get
        Set(ByVal value As String)
            m_btGreenLevel4 = value
        End Set
    End Property

    Property BlueLevel4() As String

        Get

            Return m_btBlueLevel4

        End Get
        Set(ByVal value As String)
            m_btBlueLevel4 = value
        End Set
    End Property

    Property RedLevel5() As String

        Get

            Return m_btRedLevel5

        End Get
        Set(ByVal value As String)
            m_btRedLevel5 = value
        End Set
    End Property

    Property GreenLevel5() As String

        Get

            Return m_btGreenLevel5

        End Get
        Set(ByVal value As String)
            m_btGreenLevel5 = value
        End Set
    End Property

    Property BlueLevel5() As String

        Get

            Return m_btBlueLevel5

        End Get
        Set(ByVal value As String)
            m_btBlueLevel5 = value
        End Set
    End Property

    Property RedLevel6() As String

        Get

            Return m_btRedLevel6

        End Get
        Set(ByVal value As String)
            m_btRedLevel6 = value
        End Set
    End Property

    Property GreenLevel6() As String

        Get

            Return m_btGreenLevel6

        End Get
        Set(ByVal value As String)
            m_btGreenLevel6 = value
        End Set
    End Property

    Property BlueLevel6() As String

        Get

            Return m_btBlueLevel6

        End Get
        Set(ByVal value As String)
            m_btBlueLevel6 = value
        End Set
    End Property

#End Region

#End Region

    ''' <summary>
    ''' 조명 제어용 서버 연결
    ''' </summary>
    ''' <param name="strIP"></param>
    ''' <returns></returns>
    ''' <remarks>
    ''' dll 변경
    '''    서버 이상시 채널 open 안되서 조명 관리프로그램서버가 멈추는 경우 발생
    '''    connect 시도 방식으로 변경
    ''' </remarks>
    Private Function LEDBoard_Init(ByVal strIP As String) As Boolean


        ' A new client is created on every call, before the IP is checked, and it replaces
        ' whatever the field held.
        m_clientString = New StringClient(512, 1)
        ' IP Address 정하기
        m_clientString.IP = strIP
        ' IP Port 정하기
        m_clientString.Port = 7066

        ' An empty IP skips the connect and falls out of the function. The function then returns
        ' its default False and leaves m_bLEDConn at its previous value. A Nothing IP throws at
        ' this Length check instead.
        If strIP.Length > 0 Then
            ' Connect reports success as a Boolean. The result is copied into m_bLEDConn so that
            ' later steps in the same method can test it without calling Connect again.
            If m_clientString.Connect = True Then

                m_bLEDConn = True
                Return m_bLEDConn

            Else
                ' A failed connect clears the flag. This is what lets the "ALL" branches skip a
                ' lamp whose reconnect failed.
                m_bLEDConn = False
                Return m_bLEDConn
            End If
        Else
        End If

    End Function

    ''' <summary>
    ''' 조명 제어용 서버 종료
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LED_destroy()

        ' Every exception from Disconnect is swallowed, so LED_destroy, which runs in Finally
        ' blocks, never replaces an exception already on its way out. If Disconnect throws, the
        ' client reference stays in place.
        Try
            ' Only a connected session is closed. After a failed connect, the unconnected client
            ' is left for the next LEDBoard_Init to replace.
            If m_bLEDConn = True Then
                '조명제어프로그램에 명령전달 후 종료때는 서버 사용안함
                '채널 점유상태로 인해 조명관리프로그램 일단 닫은후 다시 시작해줘야 하는 문제가 발생
                m_clientString.Disconnect("강제 종료")
                ' After this, LedSend needs a new LEDBoard_Init first, which is why each later
                ' frame in the "ALL" branches is preceded by a reconnect.
                m_clientString = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' 조명 ON(IP, COLOR 별도 입력)
    ''' </summary>
    ''' <param name="strIP">CameraIP(ID)</param>
    ''' <param name="StrColor">조명 색상</param>
    ''' <remarks></remarks>
    Sub LightON(ByVal strIP As String, ByVal StrColor As String)

        ' Uses its arguments instead of CameraIP and LEDColor and leaves the properties unchanged.
        ' It always sends lamp code 76, the same code LightON() uses for lamp "1". When the
        ' connect fails, the method returns silently.
        If LEDBoard_Init(strIP) = True Then

            Try
                '문자열 저장
                Dim outbytes(3) As Byte

                outbytes(0) = 76
                ' StrColor follows the same parsing rule as LEDColor. The Finally below is what
                ' closes the session if the conversion throws.
                outbytes(1) = CByte(StrColor)
                outbytes(2) = 13
                outbytes(3) = 10


                ' 전송
                m_clientString.LedSend(outbytes)

            Finally
                LED_destroy()
            End Try

        End If

    End Sub

    ''' <summary>
    ''' 프로그램 모식도 사진에서 우측 마우스 조명 클릭시 현재 설정된 색상으로 조명점등
    ''' </summary>
    ''' <remarks></remarks>
    Sub LightON()

        ' Declared outside the Select so that the single send after End Select transmits whichever
        ' frame a Case filled. For an unmatched LampNo it is still four zero bytes, and it is sent
        ' as such.
        Dim outbytes(3) As Byte

        If LEDBoard_Init(m_strCameraIP) = True Then

            Try
                ' Lamp codes: "1" gives 76, "2" gives 82, "3" gives 88 and "4" gives 89. Each code
                ' is followed by the LEDColor byte, then 13 and 10.
                Select Case m_strLampNo

                    Case "1"

                        outbytes(0) = 76
                        outbytes(1) = CByte(m_strLEDColor)
                        outbytes(2) = 13
                        outbytes(3) = 10

                    Case "2"


                        outbytes(0) = 82
                        outbytes(1) = CByte(m_strLEDColor)
                        outbytes(2) = 13
                        outbytes(3) = 10

                    Case "3"


                        outbytes(0) = 88
                        outbytes(1) = CByte(m_strLEDColor)
                        outbytes(2) = 13
                        outbytes(3) = 10

                    Case "4"

                        outbytes(0) = 89
                        outbytes(1) = CByte(m_strLEDColor)
                        outbytes(2) = 13
                        outbytes(3) = 10

                    ' ALL sends the four single-lamp frames in the order 76, 82, 88, 89, each on
                    ' its own connection. The first frame is sent without checking the flag
                    ' because the opening connect already succeeded.
                    Case "ALL"

                        outbytes(0) = 76
                        outbytes(1) = CByte(m_strLEDColor)
                        outbytes(2) = 13
                        outbytes(3) = 10

                        'GR조명 색상설정 및 전송
                        m_clientString.LedSend(outbytes)

                        ' Must run before the next LEDBoard_Init, because LED_destroy acts on
                        ' m_clientString. If Init ran first, it would replace the client, and the
                        ' first session would never be disconnected.
                        LED_destroy()

                        ' Each reconnect rewrites m_bLEDConn, and its frame is sent only if it
                        ' connected. A failed reconnect skips that lamp; the next lamp reconnects.
                        LEDBoard_Init(m_strCameraIP)

                        outbytes(0) = 82
                        outbytes(1) = CByte(m_strLEDColor)
                        outbytes(2) = 13
                        outbytes(3) = 10

                        'G조명 색상설정 및 전송
                        If m_bLEDConn = True Then m_clientString.LedSend(outbytes)

                        LED_destroy()

                        LEDBoard_Init(m_strCameraIP)

                        outbytes(0) = 88
                        outbytes(1) = CByte(m_strLEDColor)
                        outbytes(2) = 13
                        outbytes(3) = 10

                        'R조명 색상설정 및 전송
                        If m_bLEDConn = True Then m_clientString.LedSend(outbytes)

                        LED_destroy()

                        LEDBoard_Init(m_strCameraIP)

                        ' The last frame is only filled here. The send after End Select transmits
                        ' it, and the Finally closes that final connection.
                        outbytes(0) = 89
                        outbytes(1) = CByte(m_strLEDColor)
                        outbytes(2) = 13
                        outbytes(3) = 10

                        'W조명 색상설정 및 전송


                End Select

                '조명색상설정 값 전송
                If m_bLEDConn = True Then m_clientString.LedSend(outbytes)

            Finally
                ' Also runs when CByte throws. If the last reconnect failed, m_bLEDConn is False
                ' and nothing is disconnected.
                LED_destroy()
            End Try

        End If

    End Sub

#Region "화염지문"
    ''' <summary>
    ''' 화염지문 반사조명 입사조명 별도 제어시 색상설정용(보류)
    ''' </summary>
    ''' <remarks></remarks>
    Sub LightFire()

        ' Five-byte frame: code 70, the two fire colour bytes, then 13 and 10. LampNo and LEDColor
        ' are not consulted.
        Dim outbytes(4) As Byte

        If LEDBoard_Init(m_strCameraIP) = True Then

            Try
                outbytes(0) = 70
                outbytes(1) = CByte(m_strFireLEDColor1)
                ' If either string fails to parse, the Finally still closes the session and the
                ' exception reaches the caller.
                outbytes(2) = CByte(m_strFireLEDColor2)
                outbytes(3) = 13
                outbytes(4) = 10

                'G조명 색상설정 및 전송
                m_clientString.LedSend(outbytes)

            Finally
                LED_destroy()
            End Try

        Else

        End If

    End Sub
#End Region

    ''' <summary>
    ''' 수동제어에서 설정된 LED 밝기로 조명 단독점등
    ''' </summary>
    ''' <remarks></remarks>
    Sub UserLightON()

        ' Six-byte frame: lamp code, red, green, blue, 13, 10. The levels are already Bytes, so no
        ' parsing happens while the frame is built.
        Dim outbytes(5) As Byte

        If LEDBoard_Init(m_strCameraIP) = True Then

            ' Lamp codes here are 65, 66, 71 and 72 for "1" to "4". Every lamp gets the level-1
            ' red, green and blue, so the level-2 to level-6 properties have no effect on this
            ' method.
            Select Case m_strLampNo

                Case "1"

                    outbytes(0) = 65
                    outbytes(1) = m_btRedLevel1
                    outbytes(2) = m_btGreenLevel1
                    outbytes(3) = m_btBlueLevel1
                    outbytes(4) = 13
                    outbytes(5) = 10

                Case "2"

                    outbytes(0) = 66
                    outbytes(1) = m_btRedLevel1
                    outbytes(2) = m_btGreenLevel1
                    outbytes(3) = m_btBlueLevel1
                    outbytes(4) = 13
                    outbytes(5) = 10

                Case "3"

                    outbytes(0) = 71
                    outbytes(1) = m_btRedLevel1
                    outbytes(2) = m_btGreenLevel1
                    outbytes(3) = m_btBlueLevel1
                    outbytes(4) = 13
                    outbytes(5) = 10

                Case "4"

                    outbytes(0) = 72
                    outbytes(1) = m_btRedLevel1
                    outbytes(2) = m_btGreenLevel1
                    outbytes(3) = m_btBlueLevel1
                    outbytes(4) = 13
                    outbytes(5) = 10

                ' ALL repeats the single-lamp frames 65, 66, 71 and 72 on four successive
                ' connections. Each later frame is sent only if its reconnect set m_bLEDConn.
                Case "ALL"

                    outbytes(0) = 65
                    outbytes(1) = m_btRedLevel1
                    outbytes(2) = m_btGreenLevel1
                    outbytes(3) = m_btBlueLevel1
                    outbytes(4) = 13
                    outbytes(5) = 10

                    '색상설정 값 전송
                    m_clientString.LedSend(outbytes)

                    LED_destroy()

                    ' The return value is ignored. The m_bLEDConn value this call writes decides
                    ' whether the next frame goes out.
                    LEDBoard_Init(m_strCameraIP)

                    outbytes(0) = 66
                    outbytes(1) = m_btRedLevel1
                    outbytes(2) = m_btGreenLevel1
                    outbytes(3) = m_btBlueLevel1
                    outbytes(4) = 13
                    outbytes(5) = 10

                    '색상설정 값 전송
                    If m_bLEDConn = True Then m_clientString.LedSend(outbytes)

                    LED_destroy()

                    LEDBoard_Init(m_strCameraIP)

                    outbytes(0) = 71
                    outbytes(1) = m_btRedLevel1
                    outbytes(2) = m_btGreenLevel1
                    outbytes(3) = m_btBlueLevel1
                    outbytes(4) = 13
                    outbytes(5) = 10

                    '색상설정 값 전송
                    If m_bLEDConn = True Then m_clientString.LedSend(outbytes)

                    LED_destroy()

                    LEDBoard_Init(m_strCameraIP)

                    ' This frame is only filled here; the send after End Select transmits it.
                    outbytes(0) = 72
                    outbytes(1) = m_btRedLevel1
                    outbytes(2) = m_btGreenLevel1
                    outbytes(3) = m_btBlueLevel1
                    outbytes(4) = 13
                    outbytes(5) = 10

            End Select

            '색상설정 값 전송
            If m_bLEDConn = True Then m_clientString.LedSend(outbytes)

            ' Closes the session opened by the last LEDBoard_Init. It is not inside a Finally, so
            ' it runs only when the sends return normally.
            LED_destroy()

        Else

        End If

    End Sub
#Region "Preset Light ON"
    ''' <summary>
    ''' 수동제어에서 설정된 LED밝기로 조명 PRESET
    ''' </summary>
    ''' <remarks></remarks>
    Sub UserColorMemory()


        ' 22-byte frame: 67, a lamp byte, six red-green-blue triples for levels 1 to 6, then 13
        ' and 10. Level n's red sits at index 3n - 1; for example, level 4 red is at index 11, and
        ' level 6 blue is at index 19.
        Dim outbytes(21) As Byte

        If LEDBoard_Init(m_strCameraIP) = True Then

            ' The second byte picks the lamp: "1" gives 76, "2" gives 82, "3" gives 71 and "4"
            ' gives 72. The 18 level bytes are identical for every lamp.
            Select Case m_strLampNo

                Case "1"

                    outbytes(0) = 67
                    outbytes(1) = 76
                    outbytes(2) = m_btRedLevel1
                    outbytes(3) = m_btGreenLevel1
                    outbytes(4) = m_btBlueLevel1
                    outbytes(5) = m_btRedLevel2
                    outbytes(6) = m_btGreenLevel2
                    outbytes(7) = m_btBlueLevel2
                    outbytes(8) = m_btRedLevel3
                    outbytes(9) = m_btGreenLevel3
                    outbytes(10) = m_btBlueLevel3
                    outbytes(11) = m_btRedLevel4
                    outbytes(12) = m_btGreenLevel4
                    outbytes(13) = m_btBlueLevel4
                    outbytes(14) = m_btRedLevel5
                    outbytes(15) = m_btGreenLevel5
                    outbytes(16) = m_btBlueLevel5
                    outbytes(17) = m_btRedLevel6
                    outbytes(18) = m_btGreenLevel6
                    outbytes(19) = m_btBlueLevel6
                    outbytes(20) = 13
                    outbytes(21) = 10

                Case "2"

                    outbytes(0) = 67
                    outbytes(1) = 82
                    outbytes(2) = m_btRedLevel1
                    outbytes(3) = m_btGreenLevel1
                    outbytes(4) = m_btBlueLevel1
                    outbytes(5) = m_btRedLevel2
                    outbytes(6) = m_btGreenLevel2
                    outbytes(7) = m_btBlueLevel2
                    outbytes(8) = m_btRedLevel3
                    outbytes(9) = m_btGreenLevel3
                    outbytes(10) = m_btBlueLevel3
                    outbytes(11) = m_btRedLevel4
                    outbytes(12) = m_btGreenLevel4
                    outbytes(13) = m_btBlueLevel4
                    outbytes(14) = m_btRedLevel5
                    outbytes(15) = m_btGreenLevel5
                    outbytes(16) = m_btBlueLevel5
                    outbytes(17) = m_btRedLevel6
                    outbytes(18) = m_btGreenLevel6
                    outbytes(19) = m_btBlueLevel6
                    outbytes(20) = 13
                    outbytes(21) = 10

                Case "3"

                    outbytes(0) = 67
                    outbytes(1) = 71
                    outbytes(2) = m_btRedLevel1
                    outbytes(3) = m_btGreenLevel1
                    outbytes(4) = m_btBlueLevel1
                    outbytes(5) = m_btRedLevel2
                    outbytes(6) = m_btGreenLevel2
                    outbytes(7) = m_btBlueLevel2
                    outbytes(8) = m_btRedLevel3
                    outbytes(9) = m_btGreenLevel3
                    outbytes(10) = m_btBlueLevel3
                    outbytes(11) = m_btRedLevel4
                    outbytes(12) = m_btGreenLevel4
                    outbytes(13) = m_btBlueLevel4
                    outbytes(14) = m_btRedLevel5
                    outbytes(15) = m_btGreenLevel5
                    outbytes(16) = m_btBlueLevel5
                    outbytes(17) = m_btRedLevel6
                    outbytes(18) = m_btGreenLevel6
                    outbytes(19) = m_btBlueLevel6
                    outbytes(20) = 13
                    outbytes(21) = 10

                Case "4"

                    outbytes(0) = 67
                    outbytes(1) = 72
                    outbytes(2) = m_btRedLevel1
                    outbytes(3) = m_btGreenLevel1
                    outbytes(4) = m_btBlueLevel1
                    outbytes(5) = m_btRedLevel2
                    outbytes(6) = m_btGreenLevel2
                    outbytes(7) = m_btBlueLevel2
                    outbytes(8) = m_btRedLevel3
                    outbytes(9) = m_btGreenLevel3
                    outbytes(10) = m_btBlueLevel3
                    outbytes(11) = m_btRedLevel4
                    outbytes(12) = m_btGreenLevel4
                    outbytes(13) = m_btBlueLevel4
                    outbytes(14) = m_btRedLevel5
                    outbytes(15) = m_btGreenLevel5
                    outbytes(16) = m_btBlueLevel5
                    outbytes(17) = m_btRedLevel6
                    outbytes(18) = m_btGreenLevel6
                    outbytes(19) = m_btBlueLevel6
                    outbytes(20) = 13
                    outbytes(21) = 10

                ' ALL sends the same 18 level bytes four times, with lamp bytes 76, 82, 71 and 72,
                ' reconnecting between frames. A failed reconnect skips only that lamp's frame.
                Case "ALL"

                    outbytes(0) = 67
                    outbytes(1) = 76
                    outbytes(2) = m_btRedLevel1
                    outbytes(3) = m_btGreenLevel1
                    outbytes(4) = m_btBlueLevel1
                    outbytes(5) = m_btRedLevel2
                    outbytes(6) = m_btGreenLevel2
                    outbytes(7) = m_btBlueLevel2
                    outbytes(8) = m_btRedLevel3
                    outbytes(9) = m_btGreenLevel3
                    outbytes(10) = m_btBlueLevel3
                    outbytes(11) = m_btRedLevel4
                    outbytes(12) = m_btGreenLevel4
                    outbytes(13) = m_btBlueLevel4
                    outbytes(14) = m_btRedLevel5
                    outbytes(15) = m_btGreenLevel5
                    outbytes(16) = m_btBlueLevel5
                    outbytes(17) = m_btRedLevel6
                    outbytes(18) = m_btGreenLevel6
                    outbytes(19) = m_btBlueLevel6
                    outbytes(20) = 13
                    outbytes(21) = 10

                    '색상설정 값 전송
                    m_clientString.LedSend(outbytes)

                    LED_destroy()

                    ' The return value is ignored; the m_bLEDConn value written here decides the
                    ' following send.
                    LEDBoard_Init(m_strCameraIP)

                    outbytes(0) = 67
                    outbytes(1) = 82
                    outbytes(2) = m_btRedLevel1
                    outbytes(3) = m_btGreenLevel1
                    outbytes(4) = m_btBlueLevel1
                    outbytes(5) = m_btRedLevel2
                    outbytes(6) = m_btGreenLevel2
                    outbytes(7) = m_btBlueLevel2
                    outbytes(8) = m_btRedLevel3
                    outbytes(9) = m_btGreenLevel3
                    outbytes(10) = m_btBlueLevel3
                    outbytes(11) = m_btRedLevel4
                    outbytes(12) = m_btGreenLevel4
                    outbytes(13) = m_btBlueLevel4
                    outbytes(14) = m_btRedLevel5
                    outbytes(15) = m_btGreenLevel5
                    outbytes(16) = m_btBlueLevel5
                    outbytes(17) = m_btRedLevel6
                    outbytes(18) = m_btGreenLevel6
                    outbytes(19) = m_btBlueLevel6
                    outbytes(20) = 13
                    outbytes(21) = 10

                    '색상설정 값 전송
                    If m_bLEDConn = True Then m_clientString.LedSend(outbytes)

                    LED_destroy()

                    LEDBoard_Init(m_strCameraIP)

                    outbytes(0) = 67
                    outbytes(1) = 71
                    outbytes(2) = m_btRedLevel1
                    outbytes(3) = m_btGreenLevel1
                    outbytes(4) = m_btBlueLevel1
                    outbytes(5) = m_btRedLevel2
                    outbytes(6) = m_btGreenLevel2
                    outbytes(7) = m_btBlueLevel2
                    outbytes(8) = m_btRedLevel3
                    outbytes(9) = m_btGreenLevel3
                    outbytes(10) = m_btBlueLevel3
                    outbytes(11) = m_btRedLevel4
                    outbytes(12) = m_btGreenLevel4
                    outbytes(13) = m_btBlueLevel4
                    outbytes(14) = m_btRedLevel5
                    outbytes(15) = m_btGreenLevel5
                    outbytes(16) = m_btBlueLevel5
                    outbytes(17) = m_btRedLevel6
                    outbytes(18) = m_btGreenLevel6
                    outbytes(19) = m_btBlueLevel6
                    outbytes(20) = 13
                    outbytes(21) = 10

                    '색상설정 값 전송
                    If m_bLEDConn = True Then m_clientString.LedSend(outbytes)

                    LED_destroy()

                    LEDBoard_Init(m_strCameraIP)

                    ' This frame is only filled here; the send after End Select transmits it.
                    outbytes(0) = 67
                    outbytes(1) = 72
                    outbytes(2) = m_btRedLevel1
                    outbytes(3) = m_btGreenLevel1
                    outbytes(4) = m_btBlueLevel1
                    outbytes(5) = m_btRedLevel2
                    outbytes(6) = m_btGreenLevel2
                    outbytes(7) = m_btBlueLevel2
                    outbytes(8) = m_btRedLevel3
                    outbytes(9) = m_btGreenLevel3
                    outbytes(10) = m_btBlueLevel3
                    outbytes(11) = m_btRedLevel4
                    outbytes(12) = m_btGreenLevel4
                    outbytes(13) = m_btBlueLevel4
                    outbytes(14) = m_btRedLevel5
                    outbytes(15) = m_btGreenLevel5
                    outbytes(16) = m_btBlueLevel5
                    outbytes(17) = m_btRedLevel6
                    outbytes(18) = m_btGreenLevel6
                    outbytes(19) = m_btBlueLevel6
                    outbytes(20) = 13
                    outbytes(21) = 10

            End Select

            '색상설정 값 전송
            If m_bLEDConn = True Then m_clientString.LedSend(outbytes)

            ' Closes the last session opened above, outside any Finally, in the same way as
            ' UserLightON.
            LED_destroy()

        Else

        End If

    End Sub
#End Region

#Region "UserFire Light"
    ''' <summary>
    ''' 화염지문 반사/입사 수동제어 보류
    ''' </summary>
    ''' <remarks></remarks>
    Sub UserFireLightON()

        ' Nine-byte frame: code 75, then level-1 red, green and blue, then level-2 red, green and
        ' blue, then 13 and 10. LampNo is not consulted, and levels 3 to 6 are not sent.
        Dim outbytes(8) As Byte

        If LEDBoard_Init(m_strCameraIP) = True Then

            '색상설정 값 행열에 저장
            outbytes(0) = 75
            outbytes(1) = m_btRedLevel1
            outbytes(2) = m_btGreenLevel1
            outbytes(3) = m_btBlueLevel1
            outbytes(4) = m_btRedLevel2
            outbytes(5) = m_btGreenLevel2
            outbytes(6) = m_btBlueLevel2
            outbytes(7) = 13
            outbytes(8) = 10

            'G조명 색상설정 및 전송
            m_clientString.LedSend(outbytes)

            ' One frame per call, so the session is closed right after the single send.
            LED_destroy()

        Else

        End If

    End Sub
#End Region

    ''' <summary>
    ''' 모식도 사진에서 우측마우스 클릭시 전체점등
    ''' 
    ''' </summary>
    ''' <remarks></remarks>
    Sub LightONAll()

        ' One four-byte buffer serves both sessions, so the second session starts from whatever
        ' the first one left in it.
        Dim outbytes(3) As Byte

        ' Two separate connections, each sending one frame. For LampNo "0" or "1", code 76 goes
        ' out and then code 82. For "2", code 82 goes out twice. Any other value sends four zero
        ' bytes twice.
        If LEDBoard_Init(m_strCameraIP) = True Then

            Try
                Select Case m_strLampNo

                    Case "0", "1"


                        outbytes(0) = 76
                        outbytes(1) = CByte(m_strLEDColor)
                        outbytes(2) = 13
                        outbytes(3) = 10


                    Case "2"


                        outbytes(0) = 82
                        outbytes(1) = CByte(m_strLEDColor)
                        outbytes(2) = 13
                        outbytes(3) = 10

                End Select

                'GR조명 색상설정 및 전송
                m_clientString.LedSend(outbytes)

            Finally
                ' If CByte throws in the first block, the exception leaves the method after this
                ' close, so the second block never runs.
                LED_destroy()
            End Try

        End If

        ' Attempted whether or not the first connect succeeded, so a failed first session does not
        ' stop the second frame.
        If LEDBoard_Init(m_strCameraIP) = True Then

            Try
                Select Case m_strLampNo

                    Case "0", "1"

                        outbytes(0) = 82
                        outbytes(1) = CByte(m_strLEDColor)
                        outbytes(2) = 13
                        outbytes(3) = 10


                    Case "2"


                        outbytes(0) = 82
                        outbytes(1) = CByte(m_strLEDColor)
                        outbytes(2) = 13
                        outbytes(3) = 10

                End Select

                'GR조명 색상설정 및 전송
                m_clientString.LedSend(outbytes)

            Finally
                LED_destroy()
            End Try

        End If

    End Sub

End Class
#End Region
