' The tests share port 7066, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class FormTests
    Implements IDisposable

    Private ReadOnly dDevice As New LedBoardDevice
    Private ReadOnly dForm As New frmCamLedControlSample

    Public Sub New()
        ' Showing the form runs its start-up code, which fills the boxes and paints the swatches
        ' that the first test checks; DoEvents then handles messages already queued.
        dForm.Show()
        Application.DoEvents()
    End Sub

    Private Sub PointAt(ByVal vStart As String, ByVal vEnd As String, ByVal vLedNum As String)
        dForm.txtIP.Text = "127.0.0."
        dForm.txtStartIP.Text = vStart
        dForm.txtEndIP.Text = vEnd
        dForm.cboLedNum.Text = vLedNum
    End Sub

    <Fact>
    Public Sub StartFillsTheBoxesAndPaintsTheSwatches()
        Assert.Equal("10.7.61.", dForm.txtIP.Text)
        Assert.Equal("1", dForm.cboLedNum.Text)
        Assert.Equal("1", dForm.txtStartIP.Text)
        Assert.Equal("1", dForm.txtEndIP.Text)
        ' Colours are compared through ToArgb because Color equality also weighs whether a colour
        ' is named, not only its channels.
        Assert.Equal(Color.FromArgb(0, 0, 0).ToArgb(), dForm.Button1.BackColor.ToArgb())
        Assert.Equal(Color.FromArgb(0, 255, 0).ToArgb(), dForm.Button2.BackColor.ToArgb())
        Assert.Equal(Color.FromArgb(255, 0, 0).ToArgb(), dForm.Button3.BackColor.ToArgb())
        Assert.Equal(Color.FromArgb(255, 255, 0).ToArgb(), dForm.Button4.BackColor.ToArgb())
        Assert.Equal(Color.FromArgb(0, 0, 255).ToArgb(), dForm.Button5.BackColor.ToArgb())
        Assert.Equal(Color.FromArgb(255, 255, 255).ToArgb(), dForm.Button6.BackColor.ToArgb())
    End Sub

    <Fact>
    Public Sub GreenAllSendsFourFramesToEachAddress()
        PointAt("1", "2", "ALL")
        dForm.btnGreen.PerformClick()

        ' WaitFrames sorts lines in ordinal order, so the expected list groups each address's
        ' frames together rather than following the order they were sent.
        Assert.Equal(New String() {
            "127.0.0.1 4C 31 0D 0A", "127.0.0.1 52 31 0D 0A", "127.0.0.1 58 31 0D 0A", "127.0.0.1 59 31 0D 0A",
            "127.0.0.2 4C 31 0D 0A", "127.0.0.2 52 31 0D 0A", "127.0.0.2 58 31 0D 0A", "127.0.0.2 59 31 0D 0A"},
            dDevice.WaitFrames(8))
    End Sub

    <Fact>
    Public Sub StartGreaterThanEndSendsNothing()
        PointAt("2", "1", "1")
        dForm.btnRed.PerformClick()

        ' With a two-second limit WaitFrames returns whatever has arrived; an empty list means the
        ' form made no connection at all.
        Assert.Empty(dDevice.WaitFrames(1, 2))
    End Sub

    <Fact>
    Public Sub UserColorSendsTheDigitCodesWithTheLampLetter()
        PointAt("1", "1", "3")
        dForm.txtUserColor.Text = "123"
        dForm.btnUserColor.PerformClick()
        ' WaitFrames returns every line collected so far, so the later call expects five lines:
        ' the one frame for lamp 3 plus the four sent for ALL.
        dDevice.WaitFrames(1)
        dForm.cboLedNum.Text = "ALL"
        dForm.btnUserColor.PerformClick()

        Assert.Equal(New String() {
            "127.0.0.1 41 31 32 33 0D 0A", "127.0.0.1 42 31 32 33 0D 0A", "127.0.0.1 47 31 32 33 0D 0A",
            "127.0.0.1 47 31 32 33 0D 0A", "127.0.0.1 48 31 32 33 0D 0A"},
            dDevice.WaitFrames(5))
    End Sub

    <Fact>
    Public Sub UserColorOfWrongLengthShowsTheMessageAndSendsNothing()
        PointAt("1", "1", "1")
        dForm.txtUserColor.Text = "12"
        ' The message box runs its own message loop on this thread, in which this timer answers it.
        Dim answer As New Timer With {.Interval = 200}
        Dim answered As Boolean = False
        AddHandler answer.Tick, Sub()
                                    For Each shown As Form In Application.OpenForms
                                        If shown IsNot dForm Then shown.Close() : answered = True : Exit For
                                    Next
                                End Sub
        answer.Start()
        dForm.btnUserColor.PerformClick()
        ' Stopping the timer once the click returns keeps it from closing other windows later in
        ' the test.
        answer.Stop()

        Assert.True(answered)
        Assert.Empty(dDevice.WaitFrames(1, 2))
    End Sub

    <Fact>
    Public Sub ColorMemorySendsTheSixPresetsInOrder()
        PointAt("1", "1", "4")
        dForm.btnColorMemory.PerformClick()

        Assert.Equal(New String() {
            "127.0.0.1 43 48 30 30 30 30 38 30 38 30 30 38 38 30 30 30 38 38 38 38 0D 0A"},
            dDevice.WaitFrames(1))
    End Sub

    <Fact>
    Public Sub TypingThreeDigitsRepaintsTheSwatch()
        dForm.txtColorMemory1.Text = "800"
        dForm.txtUserColor.Text = "080"
        dForm.txtColorMemory2.Text = "12"

        Assert.Equal(Color.FromArgb(255, 0, 0).ToArgb(), dForm.Button1.BackColor.ToArgb())
        Assert.Equal(Color.FromArgb(0, 255, 0).ToArgb(), dForm.Button7.BackColor.ToArgb())
        ' Two digits leave Button2 at the green it got at start, so only a full three-digit entry
        ' repaints a swatch.
        Assert.Equal(Color.FromArgb(0, 255, 0).ToArgb(), dForm.Button2.BackColor.ToArgb())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        dForm.Close()
        dForm.Dispose()
        dDevice.Dispose()
    End Sub
End Class
