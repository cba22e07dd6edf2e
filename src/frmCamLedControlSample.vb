' Drives LED lamps on a range of networked devices from a Windows Forms panel. Each command builds
' target addresses by appending every number from the start box to the end box onto the prefix
' box. It then either starts a clsLamp, set up with that address, lamp number and colour, on its
' own background thread, or connects a StringClient on port 7066, sends a four-byte frame and
' disconnects on the UI thread. Colour swatches and three-character text boxes are kept in step: a
' picked colour becomes three digits from 0 to 8, and typed digits are scaled back by 32 into a
' swatch colour. Each shared client field must be set by its Init function before LedSend and
' closed by the matching destroy routine.
Option Explicit On

Imports System.Threading

Public Class frmCamLedControlSample

    ''' <summary>
    ''' Client used by the synchronous send handlers. LEDBoard_Init replaces it with a fresh
    ''' instance for every address, so it only refers to the latest connection attempt.
    ''' </summary>
    Private WithEvents m_clientString As StringClient
    Private WithEvents m_clientString2 As StringClient
    ''' <summary>
    ''' True only after the latest LEDBoard_Init connected. LED_destroy reads it to skip Disconnect
    ''' when no connection was made.
    ''' </summary>
    Private m_bLEDConn As Boolean = False
    Private m_bLEDConn2 As Boolean = False

    ' Protocol for Lamp
    Const LightGreen As String = "&H31"
    Const LightGR As String = "&H33"
    Const LightRED As String = "&H32"
    Const LightOFF As String = "&H30"
    ''' <summary>
    ''' Holds only the most recently started lamp thread. Earlier threads keep running on their own
    ''' after the reference is replaced, and nothing here joins or waits for them.
    ''' </summary>
    Private threadLamp As Thread = Nothing

    ''' <summary>
    ''' Creates a new client for strIP on port 7066 and tries to connect. The outcome is recorded in
    ''' m_bLEDConn so the caller can send and then call LED_destroy.
    ''' </summary>
    Private Function LEDBoard_Init(ByVal strIP As String) As Boolean
        m_clientString = New StringClient(512, 1)
        m_clientString.IP = strIP
        m_clientString.Port = 7066

        ' When the prefix box is empty, no connection is tried and Exit Function returns the
        ' Boolean default, False, leaving m_bLEDConn as it was.
        If txtIP.Text.Length > 0 Then
            If m_clientString.Connect Then
                m_bLEDConn = True
                Return True
            Else
                m_bLEDConn = False
                Return False
            End If
        Else

            Exit Function
        End If

    End Function

    ''' <summary>
    ''' Closes the current client only when the last connect succeeded. Any exception from
    ''' Disconnect is swallowed, so one failing device does not stop the caller's loop.
    ''' </summary>
    Private Sub LED_destroy()
        Try
            If m_bLEDConn Then
                m_clientString.Disconnect("강제 종료")
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Each address gets its own clsLamp, started on a background STA thread. The UI stays
    ''' responsive and devices are contacted in parallel. Because every thread captures its own lamp
    ''' object, later iterations do not overwrite earlier settings.
    ''' </summary>
    Private Sub btnGreen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGreen.Click
        Dim i As Integer
        ' Both range boxes must hold whole numbers, because CInt throws on other text and nothing
        ' here catches it. If the start exceeds the end, the loop body never runs.
        Dim startnum As Integer = CInt(txtStartIP.Text)
        Dim endnum As Integer = CInt(txtEndIP.Text)

        For i = startnum To endnum
            ' Example: with start 1 and end 3, the loop targets the prefix text followed by "1",
            ' "2" and "3", so the prefix box must already end with its separator.
            Dim str As String = (txtIP.Text) & i.ToString  '10.10.10.10 ~ 10.10.10.20
            Dim lamp As New clsLamp
            lamp.CameraIP = str
            lamp.LEDColor = LightGreen
            lamp.LampNo = cboLedNum.Text

            ' Dropping the old reference does not stop the earlier thread; it only lets the field
            ' point at the new one.
            If Not threadLamp Is Nothing Then : threadLamp = Nothing : End If
            threadLamp = New Thread(AddressOf lamp.LightON)
            ' Background threads do not keep the process alive, so closing the form ends any lamp
            ' call still in progress.
            threadLamp.IsBackground = True
            threadLamp.SetApartmentState(ApartmentState.STA)
            threadLamp.Start()


        Next
    End Sub

    ''' <summary>
    ''' Same per-address threading as the green handler, differing only in the colour code passed to
    ''' clsLamp.
    ''' </summary>
    Private Sub btnRed_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRed.Click
        Dim i As Integer
        Dim startnum As Integer = CInt(txtStartIP.Text)
        Dim endnum As Integer = CInt(txtEndIP.Text)

        For i = startnum To endnum
            Dim str As String = (txtIP.Text) & i.ToString  '10.10.10.10 ~ 10.10.10.20
            Dim lamp As New clsLamp
            lamp.CameraIP = str
            lamp.LEDColor = LightRED
            lamp.LampNo = cboLedNum.Text
            If Not threadLamp Is Nothing Then : threadLamp = Nothing : End If
            threadLamp = New Thread(AddressOf lamp.LightON)
            threadLamp.IsBackground = True
            threadLamp.SetApartmentState(ApartmentState.STA)
            threadLamp.Start()
        Next
    End Sub

    ''' <summary>
    ''' Same per-address threading, passing LightGR as the colour code.
    ''' </summary>
    Private Sub btnAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAll.Click
        Dim i As Integer
        Dim startnum As Integer = CInt(txtStartIP.Text)
        Dim endnum As Integer = CInt(txtEndIP.Text)

        For i = startnum To endnum
            Dim str As String = (txtIP.Text) & i.ToString  '10.10.10.10 ~ 10.10.10.20
            Dim lamp As New clsLamp
            lamp.CameraIP = str
            lamp.LEDColor = LightGR
            lamp.LampNo = cboLedNum.Text
            If Not threadLamp Is Nothing Then : threadLamp = Nothing : End If
            threadLamp = New Thread(AddressOf lamp.LightON)
            threadLamp.IsBackground = True
            threadLamp.SetApartmentState(ApartmentState.STA)
            threadLamp.Start()
        Next
    End Sub

    ''' <summary>
    ''' Uses the same LightON path with the off code rather than a separate method.
    ''' </summary>
    Private Sub btnOff_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOff.Click
        Dim i As Integer
        Dim startnum As Integer = CInt(txtStartIP.Text)
        Dim endnum As Integer = CInt(txtEndIP.Text)

        For i = startnum To endnum
            Dim str As String = (txtIP.Text) & i.ToString  '10.10.10.10 ~ 10.10.10.20
            Dim lamp As New clsLamp
            lamp.CameraIP = str
            lamp.LEDColor = LightOFF
            lamp.LampNo = cboLedNum.Text
            If Not threadLamp Is Nothing Then : threadLamp = Nothing : End If
            threadLamp = New Thread(AddressOf lamp.LightON)
            threadLamp.IsBackground = True
            threadLamp.SetApartmentState(ApartmentState.STA)
            threadLamp.Start()
        Next
    End Sub


    ''' <summary>
    ''' Forces a full collection and then blocks until the finalizers it queued have run, so
    ''' finished lamp objects and old client instances can be reclaimed on demand.
    ''' </summary>
    Private Sub btnGCCollect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGCCollect.Click
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub

    ''' <summary>
    ''' Starts lamp.LightFire instead of LightON. The colour field is still set to the off code
    ''' before the thread starts.
    ''' </summary>
    Private Sub btnFire_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFire.Click
        Dim i As Integer
        Dim startnum As Integer = CInt(txtStartIP.Text)
        Dim endnum As Integer = CInt(txtEndIP.Text)

        For i = startnum To endnum
            Dim str As String = (txtIP.Text) & i.ToString  '10.10.10.10 ~ 10.10.10.20
            Dim lamp As New clsLamp
            lamp.CameraIP = str
            lamp.LEDColor = LightOFF
            lamp.LampNo = cboLedNum.Text
            If Not threadLamp Is Nothing Then : threadLamp = Nothing : End If
            threadLamp = New Thread(AddressOf lamp.LightFire)
            threadLamp.IsBackground = True
            threadLamp.SetApartmentState(ApartmentState.STA)
            threadLamp.Start()
        Next
    End Sub

    ''' <summary>
    ''' The defaults target a single device: start and end are both 1, and the lamp number is 1.
    ''' </summary>
    Private Sub frmCamLedControlSample_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtIP.Text = "10.7.61."
        cboLedNum.Text = "1"
        txtStartIP.Text = "1"
        txtEndIP.Text = "1"

    End Sub

    ''' <summary>
    ''' Unlike the clsLamp handlers, this sends synchronously on the UI thread. For each address it
    ''' connects, sends one four-byte frame and disconnects before moving on, so an unreachable
    ''' device stalls the loop for as long as Connect takes.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim i As Integer
        Dim startnum As Integer = CInt(txtStartIP.Text)
        Dim endnum As Integer = CInt(txtEndIP.Text)

        For i = startnum To endnum
            Dim str As String = (txtIP.Text) & i.ToString  '10.10.10.10 ~ 10.10.10.20
            Dim bOn As Boolean = LEDBoard_Init(str)

            If bOn = True Then
                ' byteData(3) declares four elements, indices 0 to 3. The last two values, 13 and
                ' 10, are the same pair written as &HD and &HA in the lamp on and off handlers.
                Dim byteData(3) As Byte
                byteData(0) = 76
                byteData(1) = 53
                byteData(2) = 13
                byteData(3) = 10
                m_clientString.LedSend(byteData)
                ' Disconnecting after each send keeps at most one connection open, since the next
                ' LEDBoard_Init replaces m_clientString.
                LED_destroy()
            Else

            End If
        Next
    End Sub

    ''' <summary>
    ''' Same synchronous send cycle as Button1_Click, with a different second byte.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim i As Integer
        Dim startnum As Integer = CInt(txtStartIP.Text)
        Dim endnum As Integer = CInt(txtEndIP.Text)

        For i = startnum To endnum
            Dim str As String = (txtIP.Text) & i.ToString  '10.10.10.10 ~ 10.10.10.20
            Dim bOn As Boolean = LEDBoard_Init(str)

            If bOn = True Then
                Dim byteData(3) As Byte
                byteData(0) = 76
                byteData(1) = 54
                byteData(2) = 13
                byteData(3) = 10
                m_clientString.LedSend(byteData)
                LED_destroy()
            Else

            End If
        Next
    End Sub

    Private Sub btnOnOff_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOnOff.Click

    End Sub

    ''' <summary>
    ''' Each of the three characters is sent as its character code, not its digit value. For
    ''' example, "786" gives RedLevel1 = 55, GreenLevel1 = 56 and BlueLevel1 = 54.
    ''' </summary>
    Private Sub btnUserColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUserColor.Click
        Dim i As Integer
        Dim startnum As Integer = CInt(txtStartIP.Text)
        Dim endnum As Integer = CInt(txtEndIP.Text)

        ' The length check runs before the loop, so an invalid entry shows one message and
        ' contacts no device.
        If txtUserColor.Text.Length = 3 Then
            For i = startnum To endnum
                Dim str As String = (txtIP.Text) & i.ToString  '10.10.10.10 ~ 10.10.10.20
                Dim lamp As New clsLamp
                lamp.CameraIP = str
                ' A character whose code exceeds 255 makes Convert.ToByte throw OverflowException,
                ' and nothing here catches it.
                lamp.RedLevel1 = Convert.ToByte(Asc(txtUserColor.Text.Substring(0, 1)))
                lamp.GreenLevel1 = Convert.ToByte(Asc(txtUserColor.Text.Substring(1, 1)))
                lamp.BlueLevel1 = Convert.ToByte(Asc(txtUserColor.Text.Substring(2, 1)))
                lamp.LampNo = cboLedNum.Text
                If Not threadLamp Is Nothing Then : threadLamp = Nothing : End If

                threadLamp = New Thread(AddressOf lamp.UserLightON)
                threadLamp.IsBackground = True
                threadLamp.SetApartmentState(ApartmentState.STA)
                threadLamp.Start()
            Next
        Else
            MsgBox("The input value is invalid. The input value is 3 digits.")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' The first fire box fills the level-1 fields and the second fills the level-2 fields. Each
    ''' character is converted to its code as in btnUserColor_Click, and UserFireLightON runs on its
    ''' own thread per address.
    ''' </summary>
    Private Sub btnUserFire_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUserFire.Click
        Dim i As Integer
        Dim startnum As Integer = CInt(txtStartIP.Text)
        Dim endnum As Integer = CInt(txtEndIP.Text)

        ' And evaluates both lengths. If either is not 3, the message is shown and nothing is
        ' sent.
        If txtUserFireColor1.Text.Length = 3 And txtUserFireColor2.Text.Length = 3 Then
            For i = startnum To endnum
                Dim str As String = (txtIP.Text) & i.ToString  '10.10.10.10 ~ 10.10.10.20
                Dim lamp As New clsLamp
                lamp.CameraIP = str
                lamp.RedLevel1 = Convert.ToByte(Asc(txtUserFireColor1.Text.Substring(0, 1)))
                lamp.GreenLevel1 = Convert.ToByte(Asc(txtUserFireColor1.Text.Substring(1, 1)))
                lamp.BlueLevel1 = Convert.ToByte(Asc(txtUserFireColor1.Text.Substring(2, 1)))

                lamp.RedLevel2 = Convert.ToByte(Asc(txtUserFireColor2.Text.Substring(0, 1)))
                lamp.GreenLevel2 = Convert.ToByte(Asc(txtUserFireColor2.Text.Substring(1, 1)))
                lamp.BlueLevel2 = Convert.ToByte(Asc(txtUserFireColor2.Text.Substring(2, 1)))
                lamp.LampNo = cboLedNum.Text
                If Not threadLamp Is Nothing Then : threadLamp = Nothing : End If


                threadLamp = New Thread(AddressOf lamp.UserFireLightON)
                threadLamp.IsBackground = True
                threadLamp.SetApartmentState(ApartmentState.STA)
                threadLamp.Start()
            Next
        Else

            MsgBox("The input value is invalid. The input value is 3 digits.")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Box N fills the Red, Green and BlueLevelN fields of one clsLamp per address, which then runs
    ''' UserColorMemory on its own thread.
    ''' </summary>
    Private Sub btnColorMemory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnColorMemory.Click
        Dim i As Integer
        Dim startnum As Integer = CInt(txtStartIP.Text)
        Dim endnum As Integer = CInt(txtEndIP.Text)
        If txtColorMemory1.Text.Length = 3 And _
            txtColorMemory2.Text.Length = 3 And _
            txtColorMemory3.Text.Length = 3 And _
            txtColorMemory4.Text.Length = 3 And _
            txtColorMemory5.Text.Length = 3 And _
            txtColorMemory6.Text.Length = 3 Then
            For i = startnum To endnum
                Dim str As String = (txtIP.Text) & i.ToString  '10.10.10.10 ~ 10.10.10.20
                Dim lamp As New clsLamp
                lamp.CameraIP = str
                lamp.RedLevel1 = Convert.ToByte(Asc(txtColorMemory1.Text.Substring(0, 1)))
                lamp.GreenLevel1 = Convert.ToByte(Asc(txtColorMemory1.Text.Substring(1, 1)))
                lamp.BlueLevel1 = Convert.ToByte(Asc(txtColorMemory1.Text.Substring(2, 1)))

                lamp.RedLevel2 = Convert.ToByte(Asc(txtColorMemory2.Text.Substring(0, 1)))
                lamp.GreenLevel2 = Convert.ToByte(Asc(txtColorMemory2.Text.Substring(1, 1)))
                lamp.BlueLevel2 = Convert.ToByte(Asc(txtColorMemory2.Text.Substring(2, 1)))

                lamp.RedLevel3 = Convert.ToByte(Asc(txtColorMemory3.Text.Substring(0, 1)))
                lamp.GreenLevel3 = Convert.ToByte(Asc(txtColorMemory3.Text.Substring(1, 1)))
                lamp.BlueLevel3 = Convert.ToByte(Asc(txtColorMemory3.Text.Substring(2, 1)))

                lamp.RedLevel4 = Convert.ToByte(Asc(txtColorMemory4.Text.Substring(0, 1)))
                lamp.GreenLevel4 = Convert.ToByte(Asc(txtColorMemory4.Text.Substring(1, 1)))
                lamp.BlueLevel4 = Convert.ToByte(Asc(txtColorMemory4.Text.Substring(2, 1)))

                lamp.RedLevel5 = Convert.ToByte(Asc(txtColorMemory5.Text.Substring(0, 1)))
                lamp.GreenLevel5 = Convert.ToByte(Asc(txtColorMemory5.Text.Substring(1, 1)))
                lamp.BlueLevel5 = Convert.ToByte(Asc(txtColorMemory5.Text.Substring(2, 1)))

                lamp.RedLevel6 = Convert.ToByte(Asc(txtColorMemory6.Text.Substring(0, 1)))
                lamp.GreenLevel6 = Convert.ToByte(Asc(txtColorMemory6.Text.Substring(1, 1)))
                lamp.BlueLevel6 = Convert.ToByte(Asc(txtColorMemory6.Text.Substring(2, 1)))

                lamp.LampNo = cboLedNum.Text
                If Not threadLamp Is Nothing Then : threadLamp = Nothing : End If
                threadLamp = New Thread(AddressOf lamp.UserColorMemory)
                threadLamp.IsBackground = True
                threadLamp.SetApartmentState(ApartmentState.STA)
                threadLamp.Start()
            Next
        Else

            MsgBox("The input value is invalid. The input value is 3 digits.")
            Exit Sub
        End If



    End Sub

    ''' <summary>
    ''' Shared handler for the six memory swatches. Each button's Tag supplies its index, so Tag 3
    ''' updates txtColorMemory3 and Button3 inside GroupBox1.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click, Button2.Click, Button3.Click, Button4.Click, Button5.Click, Button6.Click
        Dim ObjColorDiag As New ColorDialog

        ObjColorDiag.AnyColor = True
        ObjColorDiag.AllowFullOpen = True
        ObjColorDiag.SolidColorOnly = False

        Try
            If ObjColorDiag.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Dim swatch As Button = DirectCast(sender, Button)
                ' Each channel is reduced to one digit by dividing by 32 and rounding up: 200
                ' gives 6.25, so 7; 255 gives 8; 0 gives 0. Every channel yields a single digit
                ' from 0 to 8, so the text is always three characters, as the send handlers
                ' require.
                GroupBox1.Controls.Item("txtColorMemory" & swatch.Tag).Text = CInt(Math.Ceiling(ObjColorDiag.Color.R / 32)) & CInt(Math.Ceiling(ObjColorDiag.Color.G / 32)) & CInt(Math.Ceiling(ObjColorDiag.Color.B / 32))
                ' This is set after the text so the exact picked colour replaces the approximate
                ' colour that the text-changed handler has just derived from the digits.
                GroupBox1.Controls.Item("Button" & swatch.Tag).BackColor = ObjColorDiag.Color
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds each swatch colour from its stored digits when the form first appears. A box that
    ''' is not three characters shows a message and leaves its swatch as it is.
    ''' </summary>
    Private Sub frmCamLedControlSample_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim r As Integer
        Dim g As Integer
        Dim b As Integer
        ' One Try covers all nine boxes, so a non-digit character makes CDbl throw and the
        ' remaining swatches are skipped silently.
        Try
            If txtColorMemory1.Text.Length = 3 Then
                ' Each digit is scaled by 32 and capped: "4" gives 128, while "8" gives 256, which
                ' is clamped to 255.
                g = CInt((CDbl(txtColorMemory1.Text.Substring(0, 1)) * 32))
                If g >= 256 Then g = 255
                r = CInt((CDbl(txtColorMemory1.Text.Substring(1, 1)) * 32))
                If r >= 256 Then r = 255
                b = CInt((CDbl(txtColorMemory1.Text.Substring(2, 1)) * 32))
                If b >= 256 Then b = 255
                Dim color1 As Color = Color.FromArgb(g, r, b)
                Button1.BackColor = color1
            Else
                MsgBox("The input value is invalid. The input value is 3 digits.")
            End If

            If txtColorMemory2.Text.Length = 3 Then
                r = CInt((CDbl(txtColorMemory2.Text.Substring(0, 1)) * 32))
                If r >= 256 Then r = 255
                g = CInt((CDbl(txtColorMemory2.Text.Substring(1, 1)) * 32))
                If g >= 256 Then g = 255
                b = CInt((CDbl(txtColorMemory2.Text.Substring(2, 1)) * 32))
                If b >= 256 Then b = 255
                Dim color2 As Color = Color.FromArgb(r, g, b)
                Button2.BackColor = color2
            Else
                MsgBox("The input value is invalid. The input value is 3 digits.")
            End If

            If txtColorMemory3.Text.Length = 3 Then
                r = CInt((CDbl(txtColorMemory3.Text.Substring(0, 1)) * 32))
                If r >= 256 Then r = 255
                g = CInt((CDbl(txtColorMemory3.Text.Substring(1, 1)) * 32))
                If g >= 256 Then g = 255
                b = CInt((CDbl(txtColorMemory3.Text.Substring(2, 1)) * 32))
                If b >= 256 Then b = 255
                Dim color3 As Color = Color.FromArgb(r, g, b)
                Button3.BackColor = color3
            Else
                MsgBox("The input value is invalid. The input value is 3 digits.")
            End If

            If txtColorMemory4.Text.Length = 3 Then
                r = CInt((CDbl(txtColorMemory4.Text.Substring(0, 1)) * 32))
                If r >= 256 Then r = 255
                g = CInt((CDbl(txtColorMemory4.Text.Substring(1, 1)) * 32))
                If g >= 256 Then g = 255
                b = CInt((CDbl(txtColorMemory4.Text.Substring(2, 1)) * 32))
                If b >= 256 Then b = 255
                Dim color4 As Color = Color.FromArgb(r, g, b)
                Button4.BackColor = color4
            Else
                MsgBox("The input value is invalid. The input value is 3 digits.")
            End If

            If txtColorMemory5.Text.Length = 3 Then
                g = CInt((CDbl(txtColorMemory5.Text.Substring(0, 1)) * 32))
                If g >= 256 Then g = 255
                r = CInt((CDbl(txtColorMemory5.Text.Substring(1, 1)) * 32))
                If r >= 256 Then r = 255
                b = CInt((CDbl(txtColorMemory5.Text.Substring(2, 1)) * 32))
                If b >= 256 Then b = 255
                Dim color5 As Color = Color.FromArgb(g, r, b)
                Button5.BackColor = color5
            Else
                MsgBox("The input value is invalid. The input value is 3 digits.")
            End If

            If txtColorMemory6.Text.Length = 3 Then
                b = CInt((CDbl(txtColorMemory6.Text.Substring(0, 1)) * 32))
                If b >= 256 Then b = 255
                g = CInt((CDbl(txtColorMemory6.Text.Substring(1, 1)) * 32))
                If g >= 256 Then g = 255
                r = CInt((CDbl(txtColorMemory6.Text.Substring(2, 1)) * 32))
                If r >= 256 Then r = 255
                Dim color6 As Color = Color.FromArgb(b, g, r)
                Button6.BackColor = color6
            Else
                MsgBox("The input value is invalid. The input value is 3 digits.")
            End If

            ' Also refreshes the single-colour and fire swatches, Button7 to Button9, from their
            ' own boxes.
            If txtUserColor.Text.Length = 3 Then
                b = CInt((CDbl(txtUserColor.Text.Substring(0, 1)) * 32))
                If b >= 256 Then b = 255
                g = CInt((CDbl(txtUserColor.Text.Substring(1, 1)) * 32))
                If g >= 256 Then g = 255
                r = CInt((CDbl(txtUserColor.Text.Substring(2, 1)) * 32))
                If r >= 256 Then r = 255
                Dim color7 As Color = Color.FromArgb(b, g, r)
                Button7.BackColor = color7
            Else
                MsgBox("The input value is invalid. The input value is 3 digits.")
            End If


            If txtUserFireColor1.Text.Length = 3 Then
                b = CInt((CDbl(txtUserFireColor1.Text.Substring(0, 1)) * 32))
                If b >= 256 Then b = 255
                g = CInt((CDbl(txtUserFireColor1.Text.Substring(1, 1)) * 32))
                If g >= 256 Then g = 255
                r = CInt((CDbl(txtUserFireColor1.Text.Substring(2, 1)) * 32))
                If r >= 256 Then r = 255
                Dim color8 As Color = Color.FromArgb(b, g, r)
                Button8.BackColor = color8
            Else
                MsgBox("The input value is invalid. The input value is 3 digits.")
            End If

            If txtUserFireColor2.Text.Length = 3 Then
                r = CInt((CDbl(txtUserFireColor2.Text.Substring(0, 1)) * 32))
                If r >= 256 Then r = 255
                g = CInt((CDbl(txtUserFireColor2.Text.Substring(1, 1)) * 32))
                If g >= 256 Then g = 255
                b = CInt((CDbl(txtUserFireColor2.Text.Substring(2, 1)) * 32))
                If b >= 256 Then b = 255
                Dim color9 As Color = Color.FromArgb(r, g, b)
                Button9.BackColor = color9
            Else
                MsgBox("The input value is invalid. The input value is 3 digits.")
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Picks the single user colour and quantises it into txtUserColor in the same way as the
    ''' memory swatches; Button7 then shows the exact colour.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim ObjColorDiag As New ColorDialog

        ObjColorDiag.AnyColor = True
        ObjColorDiag.AllowFullOpen = True
        ObjColorDiag.SolidColorOnly = False

        Try
            If ObjColorDiag.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                txtUserColor.Text = CInt(Math.Ceiling(ObjColorDiag.Color.R / 32)) & CInt(Math.Ceiling(ObjColorDiag.Color.G / 32)) & CInt(Math.Ceiling(ObjColorDiag.Color.B / 32))
                Button7.BackColor = ObjColorDiag.Color
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same picker flow for the first fire colour, shown on Button8.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim ObjColorDiag As New ColorDialog

        ObjColorDiag.AnyColor = True
        ObjColorDiag.AllowFullOpen = True
        ObjColorDiag.SolidColorOnly = False

        Try
            If ObjColorDiag.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                txtUserFireColor1.Text = CInt(Math.Ceiling(ObjColorDiag.Color.R / 32)) & CInt(Math.Ceiling(ObjColorDiag.Color.G / 32)) & CInt(Math.Ceiling(ObjColorDiag.Color.B / 32))
                Button8.BackColor = ObjColorDiag.Color
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same picker flow for the second fire colour, shown on Button9.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button9.Click
        Dim ObjColorDiag As New ColorDialog

        ObjColorDiag.AnyColor = True
        ObjColorDiag.AllowFullOpen = True
        ObjColorDiag.SolidColorOnly = False

        Try
            If ObjColorDiag.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                txtUserFireColor2.Text = CInt(Math.Ceiling(ObjColorDiag.Color.R / 32)) & CInt(Math.Ceiling(ObjColorDiag.Color.G / 32)) & CInt(Math.Ceiling(ObjColorDiag.Color.B / 32))
                Button9.BackColor = ObjColorDiag.Color
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Keeps a memory swatch in step with the digits typed into its box.
    ''' </summary>
    Private Sub txtColorMemory1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtColorMemory1.TextChanged, txtColorMemory2.TextChanged, txtColorMemory3.TextChanged, txtColorMemory4.TextChanged, txtColorMemory5.TextChanged, txtColorMemory6.TextChanged
        Try
            Dim colorBox As TextBox = DirectCast(sender, TextBox)
            ' Exit While makes the loop run at most once, so it acts as a length test. Text of any
            ' other length leaves the swatch unchanged.
            While colorBox.Text.Length = 3
                If colorBox.Text.Length = 3 Then
                    Dim r As Integer
                    Dim g As Integer
                    Dim b As Integer

                    ' Digits are scaled as in the Shown handler, so "8" becomes 255 after the cap.
                    ' A non-digit makes CDbl throw, and the catch leaves the swatch unchanged.
                    g = CInt((CDbl(colorBox.Text.Substring(0, 1)) * 32))
                    If g >= 256 Then g = 255
                    r = CInt((CDbl(colorBox.Text.Substring(1, 1)) * 32))
                    If r >= 256 Then r = 255
                    b = CInt((CDbl(colorBox.Text.Substring(2, 1)) * 32))
                    If b >= 256 Then b = 255
                    Dim color1 As Color = Color.FromArgb(g, r, b)
                    ' The swatch is found by the box's Tag. If GroupBox1 has no control with that
                    ' name, the lookup returns Nothing and the resulting exception is swallowed.
                    GroupBox1.Controls.Item("Button" & colorBox.Tag).BackColor = color1
                Else
                    MsgBox("The input value is invalid. The input value is 3 digits.")
                End If
                Exit While
            End While
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Same update for the user and fire colour boxes, looking up "Button" plus the box's Tag
    ''' inside GroupBox1.
    ''' </summary>
    Private Sub txtUserColor_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUserColor.TextChanged, txtUserFireColor1.TextChanged, txtUserFireColor2.TextChanged
        Try
            Dim colorBox As TextBox = DirectCast(sender, TextBox)
            While colorBox.Text.Length = 3
                If colorBox.Text.Length = 3 Then
                    Dim r As Integer
                    Dim g As Integer
                    Dim b As Integer


                    g = CInt((CDbl(colorBox.Text.Substring(0, 1)) * 32))
                    If g >= 256 Then g = 255
                    r = CInt((CDbl(colorBox.Text.Substring(1, 1)) * 32))
                    If r >= 256 Then r = 255
                    b = CInt((CDbl(colorBox.Text.Substring(2, 1)) * 32))
                    If b >= 256 Then b = 255
                    Dim color1 As Color = Color.FromArgb(g, r, b)
                    GroupBox1.Controls.Item("Button" & colorBox.Tag).BackColor = color1
                Else
                    MsgBox("The input value is invalid. The input value is 3 digits.")
                End If
                Exit While
            End While
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Synchronous connect, send and disconnect per address, like Button1_Click. Per the existing
    ''' note, the second byte selects on.
    ''' </summary>
    Private Sub btnLampOn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLampOn.Click
        Dim i As Integer
        Dim startnum As Integer = CInt(txtStartIP.Text)
        Dim endnum As Integer = CInt(txtEndIP.Text)

        For i = startnum To endnum
            Dim str As String = (txtIP.Text) & i.ToString  '10.10.10.10 ~ 10.10.10.20
            Dim bOn As Boolean = LEDBoard_Init(str)

            If bOn = True Then
                Dim byteData(3) As Byte
                byteData(0) = &H44
                byteData(1) = &H31 '1 ON,0 OFF
                byteData(2) = &HD  '\r
                byteData(3) = &HA  '\n

                m_clientString.LedSend(byteData)
                LED_destroy()
            Else

            End If
        Next
    End Sub

    ''' <summary>
    ''' Same synchronous cycle, with the second byte set to the off value.
    ''' </summary>
    Private Sub btnLEDOFF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLEDOFF.Click
        Dim i As Integer
        Dim startnum As Integer = CInt(txtStartIP.Text)
        Dim endnum As Integer = CInt(txtEndIP.Text)

        For i = startnum To endnum
            Dim str As String = (txtIP.Text) & i.ToString  '10.10.10.10 ~ 10.10.10.20
            Dim bOn As Boolean = LEDBoard_Init(str)

            If bOn = True Then
                Dim byteData(3) As Byte
                byteData(0) = &H44
                byteData(1) = &H30 '1 ON,0 OFF
                byteData(2) = &HD  '\r
                byteData(3) = &HA  '\n
                m_clientString.LedSend(byteData)
                LED_destroy()
            Else

            End If
        Next
    End Sub

    ''' <summary>
    ''' Mirror of LEDBoard_Init that uses a separate client and flag, so Button10 can cycle
    ''' connections without replacing m_clientString.
    ''' </summary>
    Private Function LEDBoard_Init2(ByVal strIP As String) As Boolean
        m_clientString2 = New StringClient(512, 1)
        m_clientString2.IP = strIP
        m_clientString2.Port = 7066

        If txtIP.Text.Length > 0 Then
            If m_clientString2.Connect Then
                m_bLEDConn2 = True
                Return True
            Else
                m_bLEDConn2 = False
                Return False
            End If
        Else

            Exit Function
        End If

    End Function

    ''' <summary>
    ''' Closes the second client only if its last connect succeeded, swallowing any error.
    ''' </summary>
    Private Sub LED_destroy2()
        Try
            If m_bLEDConn2 Then
                m_clientString2.Disconnect("강제 종료")
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Repeats one connect, send and disconnect cycle against the start address only. For 0 To 100
    ''' runs 101 rounds, each followed by a 10 ms pause, all on the UI thread, so the form stays
    ''' unresponsive for at least about a second.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button10.Click
        Dim startnum As Integer = CInt(txtStartIP.Text)
        Dim endnum As Integer = CInt(txtEndIP.Text)

        Dim str As String = (txtIP.Text) & startnum.ToString  '10.10.10.10 ~ 10.10.10.20
        If m_bLEDConn2 Then

        Else

        End If

        For j As Integer = 0 To 100
            Dim byteData(3) As Byte
            ' A new client is created every round. When the connect fails nothing is sent, and
            ' LED_destroy2 skips Disconnect because the flag is False.
            Dim bOn As Boolean = LEDBoard_Init2(str)
            byteData(0) = &H4C
            byteData(1) = &H31
            byteData(2) = &HD  '\r
            byteData(3) = &HA  '\n
            If bOn = True Then m_clientString2.LedSend(byteData)
            LED_destroy2()

            ' Spaces successive connections at least 10 ms apart.
            System.Threading.Thread.Sleep(10)


        Next

    End Sub


End Class
