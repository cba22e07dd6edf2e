Public Class LampTests
    Implements IDisposable

    Private ReadOnly dDevice As New LedBoardDevice
    Private ReadOnly dLamp As New clsLamp With {.CameraIP = "127.0.0.1"}

    <Fact>
    Public Sub LightONWithAddressAndColourSendsTheLCommand()
        dLamp.LightON("127.0.0.2", "&H32")

        Assert.Equal(New String() {"127.0.0.2 4C 32 0D 0A"}, dDevice.WaitFrames(1))
    End Sub

    <Fact>
    Public Sub LightONAllSendsLThenR()
        dLamp.LampNo = "1"
        dLamp.LEDColor = "&H33"
        dLamp.LightONAll()

        Assert.Equal(New String() {"127.0.0.1 4C 33 0D 0A", "127.0.0.1 52 33 0D 0A"}, dDevice.WaitFrames(2))
    End Sub

    <Fact>
    Public Sub LightFireSendsBothFireColours()
        dLamp.FireLEDColor1 = "&H31"
        dLamp.FireLEDColor2 = "&H32"
        dLamp.LightFire()

        Assert.Equal(New String() {"127.0.0.1 46 31 32 0D 0A"}, dDevice.WaitFrames(1))
    End Sub

    <Fact>
    Public Sub UserFireLightONSendsBothLevelSets()
        dLamp.RedLevel1 = "1" : dLamp.GreenLevel1 = "2" : dLamp.BlueLevel1 = "3"
        dLamp.RedLevel2 = "4" : dLamp.GreenLevel2 = "5" : dLamp.BlueLevel2 = "6"
        dLamp.UserFireLightON()

        Assert.Equal(New String() {"127.0.0.1 4B 01 02 03 04 05 06 0D 0A"}, dDevice.WaitFrames(1))
    End Sub

    <Fact>
    Public Sub LampNoZeroIsTakenOnlyByLightONAll()
        dLamp.LampNo = "0"
        dLamp.LEDColor = "&H31"
        dLamp.LightON()
        ' This wait lets the LightON frame arrive first, and the later WaitFrames(3) still
        ' includes it alongside the two LightONAll frames.
        dDevice.WaitFrames(1)
        dLamp.LightONAll()

        Assert.Equal(New String() {"127.0.0.1 00 00 00 00", "127.0.0.1 4C 31 0D 0A", "127.0.0.1 52 31 0D 0A"},
                     dDevice.WaitFrames(3))
    End Sub

    <Fact>
    Public Sub EmptyCameraIPSendsNothing()
        dLamp.CameraIP = ""
        dLamp.LampNo = "1"
        dLamp.LEDColor = "&H31"
        dLamp.LightON()

        Assert.Empty(dDevice.WaitFrames(1, 2))
    End Sub

    <Fact>
    Public Sub ColourThatIsNotAByteThrowsAndStillClosesTheConnection()
        dLamp.LampNo = "1"
        Assert.Throws(Of InvalidCastException)(Sub() dLamp.LightON())
        Assert.Throws(Of InvalidCastException)(Sub() dLamp.LightON("127.0.0.2", ""))
        Assert.Throws(Of InvalidCastException)(Sub() dLamp.LightONAll())
        Assert.Throws(Of InvalidCastException)(Sub() dLamp.LightFire())

        Assert.Equal(New String() {"127.0.0.1 ", "127.0.0.1 ", "127.0.0.1 ", "127.0.0.2 "}, dDevice.WaitFrames(4))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        dDevice.Dispose()
    End Sub
End Class
