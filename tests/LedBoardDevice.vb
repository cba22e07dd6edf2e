' Starts the LED board stand-in in-process and collects the lines it reports, for the tests.
Public Class LedBoardDevice
    Implements IDisposable

    Private ReadOnly dBoard As New LedBoard.LedBoardListener
    Private ReadOnly dLines As New List(Of String)

    Public Sub New()
        AddHandler dBoard.FrameReceived, Sub(vLine)
                                             SyncLock dLines
                                                 dLines.Add(vLine)
                                             End SyncLock
                                         End Sub
        dBoard.Start(7066)
    End Sub

    ''' <summary>
    ''' Waits at most vSeconds for vCount lines, pumping the form's messages meanwhile, and
    ''' returns all lines received by then in sorted order.
    ''' </summary>
    Public Function WaitFrames(ByVal vCount As Integer, Optional ByVal vSeconds As Integer = 10) As List(Of String)
        Dim deadline As Date = Now.AddSeconds(vSeconds)
        Do
            Application.DoEvents()
            SyncLock dLines
                If dLines.Count >= vCount OrElse Now > deadline Then
                    Dim result As New List(Of String)(dLines)
                    result.Sort(StringComparer.Ordinal)
                    Return result
                End If
            End SyncLock
            Threading.Thread.Sleep(20)
        Loop
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        dBoard.Stop()
    End Sub
End Class
