Public Class FormTests
    Implements IDisposable

    Private ReadOnly dDevice As New LedBoardDevice
    Private ReadOnly dForm As New frmCamLedControlSample

    Public Sub New()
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
    Public Sub GreenAllSendsFourFramesToEachAddress()
        PointAt("1", "2", "ALL")
        dForm.btnGreen.PerformClick()

        Assert.Equal(New String() {
            "127.0.0.1 4C 31 0D 0A", "127.0.0.1 52 31 0D 0A", "127.0.0.1 58 31 0D 0A", "127.0.0.1 59 31 0D 0A",
            "127.0.0.2 4C 31 0D 0A", "127.0.0.2 52 31 0D 0A", "127.0.0.2 58 31 0D 0A", "127.0.0.2 59 31 0D 0A"},
            dDevice.WaitFrames(8))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        dForm.Close()
        dForm.Dispose()
        dDevice.Dispose()
    End Sub
End Class
