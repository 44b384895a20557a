''' <summary>
''' Opens generated AVI clips in the player window and checks the outcome by asking the MCI device
''' aliased "movie" for its mode, position, volume and destination. Expected values come from the
''' device's own text replies, not from the form's fields. HeldAt opens a clip, seeks, pauses and
''' pumps messages so the collect timer records a known position before a seek key is pressed. Each
''' test disposes its Player with Using, and that disposal closes the movie, so the next test starts
''' with no clip open.
''' </summary>
Public Class PlaybackTests
    Private Shared Function Position() As Integer
        ' The device answers in text, so the reply is parsed here. Assertions compare it in the
        ' same units passed to "play movie from".
        Return CInt(Player.Device("status movie position"))
    End Function

    <Fact>
    Public Sub OpenVideoclipPlaysItAtTheCurrentVolumeAndTheHeightFollowsItsProportions()
        Using p As New Player()
            Dim width As Integer = p.Width
            ' Up is pressed before any clip is open, yet "20" is expected once the clip plays, so
            ' the volume step must carry over into the clip opened afterwards.
            p.Press(Keys.Up)
            p.Pick(p.PlaySingleFileToolStripMenuItem, Player.Clip(640, 480, 10000))
            Assert.Equal(width, p.Width)
            ' The height follows the clip's 480/640 ratio, plus the frame measured at load. For
            ' example, a 500-pixel-wide panel gives CInt(375.0) = 375, plus the frame height.
            Assert.Equal(CInt(p.PanelMovie.Width * 480 / 640) + p.Frame.Height, p.Height)
            Assert.Equal("playing", Player.Device("status movie mode"))
            Assert.Equal("20", Player.Device("status movie volume"))
            Assert.True(p.TimerCollect.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub AFileTheDeviceCannotOpenTakesThePanelsOwnSize()
        Using p As New Player()
            Dim height As Integer = p.PanelMovie.Height + p.Frame.Height
            ' GetTempFileName creates an empty .tmp file, which the device refuses to open, so
            ' status queries return an error and Device gives Nothing.
            p.Pick(p.PlaySingleFileToolStripMenuItem, IO.Path.GetTempFileName())
            Assert.Null(Player.Device("status movie mode"))
            Assert.Equal(height, p.Height)
        End Using
    End Sub

    <Fact>
    Public Sub PlayPauseGoesFromEachStateToTheNextAndKeepsTheWindowOnTopOnlyWhilePlaying()
        Using p As New Player()
            ' With no clip open, Play/Pause must leave the window off the top.
            p.PlayPauseToolStripMenuItem.PerformClick()
            Assert.False(p.TopMost)
            p.Pick(p.PlaySingleFileToolStripMenuItem, Player.Clip(640, 480, 10000))
            ' Pick leaves the clip playing, so this first click is expected to pause it.
            p.PlayPauseToolStripMenuItem.PerformClick()
            Assert.Equal("paused", Player.Device("status movie mode"))
            Assert.False(p.TopMost)
            p.PlayPauseToolStripMenuItem.PerformClick()
            Assert.Equal("playing", Player.Device("status movie mode"))
            Assert.True(p.TopMost)
            p.StopToolStripMenuItem.PerformClick()
            ' After Stop, Play/Pause is expected to play again rather than pause.
            p.PlayPauseToolStripMenuItem.PerformClick()
            Assert.Equal("playing", Player.Device("status movie mode"))
            Assert.True(p.TopMost)
        End Using
    End Sub

    <Fact>
    Public Sub StopHaltsTheClipAtItsStartAndTheWindowLeavesTheTop()
        Using p As New Player()
            p.Pick(p.PlaySingleFileToolStripMenuItem, Player.Clip(640, 480, 10000))
            p.PlayPauseToolStripMenuItem.PerformClick()
            ' Pausing and resuming lets the clip run before Stop, which must still bring the
            ' position back to 0.
            p.PlayPauseToolStripMenuItem.PerformClick()
            p.StopToolStripMenuItem.PerformClick()
            Assert.Equal("stopped", Player.Device("status movie mode"))
            Assert.Equal(0, Position())
            Assert.False(p.TopMost)
        End Using
    End Sub

    <Fact>
    Public Sub RestartPlaysFromTheStartAndRestartsTheTimerOnceAClipIsOpen()
        Using p As New Player()
            p.RestartToolStripMenuItem.PerformClick()
            Assert.False(p.TimerCollect.Enabled)
            p.Pick(p.PlaySingleFileToolStripMenuItem, Player.Clip(640, 480, 10000))
            ' The seek goes straight to the device and the timer is stopped, so only Restart can
            ' explain the return to the start and the re-enabled timer. The 300 allows for play
            ' time.
            Player.Device("play movie from 8000")
            p.TimerCollect.Stop()
            p.RestartToolStripMenuItem.PerformClick()
            Assert.InRange(Position(), 0, 300)
            Assert.Equal("playing", Player.Device("status movie mode"))
            Assert.True(p.TimerCollect.Enabled)
        End Using
    End Sub

    ''' <summary>Opens a clip held at the given position, long enough for the timer to read it.</summary>
    Private Shared Function HeldAt(ByVal ms As Integer) As Player
        Dim p As New Player()
        ' A 60000 ms clip leaves room for a 20000 + 5000 seek without reaching the end.
        p.Pick(p.PlaySingleFileToolStripMenuItem, Player.Clip(640, 480, 60000))
        Player.Device("play movie from " & ms)
        ' Pausing fixes the position, so the value the timer records is exactly the seek target.
        Player.Device("pause movie")
        Player.Pump(700)
        Return p
    End Function

    <Fact>
    Public Sub ForwardPlaysFiveSecondsOnFromTheLastKnownPosition()
        Using p As Player = HeldAt(20000)
            p.Press(Keys.Right)
            ' 20000 + 5000 = 25000, with up to 300 allowed for play time after the jump.
            Assert.InRange(Position(), 25000, 25300)
            Assert.Equal("playing", Player.Device("status movie mode"))
            ' No pump has run since the key, so the last known position is still 20000. Another
            ' forward therefore lands at 25000 again, not at 30000.
            p.ForwardToolStripMenuItem.PerformClick()
            Assert.InRange(Position(), 25000, 25300)
        End Using
    End Sub

    <Fact>
    Public Sub BackwardPlaysSixSecondsBackFromTheLastKnownPositionButNotBeforeTheStart()
        Using p As Player = HeldAt(20000)
            p.Press(Keys.Left)
            ' 20000 − 6000 = 14000.
            Assert.InRange(Position(), 14000, 14300)
            Assert.Equal("playing", Player.Device("status movie mode"))
            p.BackwardToolStripMenuItem.PerformClick()
            Assert.InRange(Position(), 14000, 14300)
        End Using
        Using p As Player = HeldAt(3000)
            p.Press(Keys.Left)
            ' 3000 − 6000 would be −3000, so the clamp to the start is expected.
            Assert.InRange(Position(), 0, 300)
        End Using
    End Sub

    <Fact>
    Public Sub UpDownAndTheWheelStepTheVolumeBy20()
        Using p As New Player()
            p.Pick(p.PlaySingleFileToolStripMenuItem, Player.Clip(640, 480, 10000))
            p.Press(Keys.Up)
            p.Press(Keys.Up)
            ' Two steps of 20 from the opening volume give "40". The wheel delta's sign picks the
            ' direction.
            Assert.Equal("40", Player.Device("status movie volume"))
            p.Press(Keys.Down)
            Assert.Equal("20", Player.Device("status movie volume"))
            p.Wheel(120)
            Assert.Equal("40", Player.Device("status movie volume"))
            p.Wheel(-120)
            Assert.Equal("20", Player.Device("status movie volume"))
        End Using
    End Sub

    <Fact>
    Public Sub TheVolumeStaysWithin0And1200()
        Using p As New Player()
            p.Pick(p.PlaySingleFileToolStripMenuItem, Player.Clip(640, 480, 10000))
            p.Press(Keys.Down)
            p.Wheel(-120)
            p.Press(Keys.Up)
            ' Down and wheel-down at 0 leave it at 0, so a single Up reads "20".
            Assert.Equal("20", Player.Device("status movie volume"))
            ' Sixty steps would reach 20 + 60 × 20 = 1220, so the cap at 1200 is reached inside
            ' the loop. The wheel step after it must not exceed the cap.
            For i As Integer = 1 To 60
                p.Press(Keys.Up)
            Next
            p.Wheel(120)
            Assert.Equal("1200", Player.Device("status movie volume"))
            p.Press(Keys.Down)
            Assert.Equal("1180", Player.Device("status movie volume"))
        End Using
    End Sub

    <Fact>
    Public Sub DraggingWithTheLeftButtonCentresTheWindowOnTheCursor()
        Using p As New Player()
            Cursor.Position = New Point(300, 200)
            p.LeftButton(True)
            p.MoveWithLeftButton()
            ' With the cursor at (300, 200) and a 400 × 300 window, the expected location is (100,
            ' 50).
            Dim centred As New Point(CInt(300 - p.Width / 2), CInt(200 - p.Height / 2))
            Assert.Equal(centred, p.Location)
            p.LeftButton(False)
            Cursor.Position = New Point(350, 250)
            ' The move event still reports the left button, so only the earlier release can keep
            ' the window where it is.
            p.MoveWithLeftButton()
            Assert.Equal(centred, p.Location)
        End Using
    End Sub

    <Fact>
    Public Sub ResizingFillsThePanelAndAfterTheDragTheHeightFollowsTheClip()
        Using p As New Player()
            p.Pick(p.PlaySingleFileToolStripMenuItem, Player.Clip(640, 480, 10000))
            p.Size = New Size(p.Width + 100, p.Height + 10)
            ' During a resize the destination rectangle must match the panel exactly. The height
            ' correction is checked only after EndResize.
            Assert.Equal("0 0 " & p.PanelMovie.Width & " " & p.PanelMovie.Height, Player.Device("where movie destination"))
            p.EndResize()
            Assert.Equal(CInt(p.PanelMovie.Width * 480 / 640) + p.Frame.Height, p.Height)
        End Using
    End Sub
End Class
