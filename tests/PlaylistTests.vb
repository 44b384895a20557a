''' <summary>
''' Checks playlist handling through the file dialogs that Pick answers. Several files are typed
''' into the name box as quoted, space-separated paths. The tests' clips differ only in length, so
''' Playing reads "status movie length" to tell them apart. Pick's count of message boxes lets
''' saving expect exactly one box and a cancelled save expect none. WaitFor pumps messages until the
''' player's timer advances past the end of a short clip, with a five-second limit. Opening a
''' playlist file is expected to drop paths that do not exist on disk.
''' </summary>
Public Class PlaylistTests
    ''' <summary>The length of the clip on the device, which tells the tests' clips apart.</summary>
    Private Shared Function Playing() As String
        Return Player.Device("status movie length")
    End Function

    <Fact>
    Public Sub AddFilesAppendsThemPlaysTheFirstAndPutsTheWindowOnTop()
        Using p As New Player()
            p.Pick(p.AddFilesToPlaylistToolStripMenuItem, """" & Player.Clip(640, 480, 10000) & """ """ & Player.Clip(640, 480, 20000) & """")
            Assert.Equal("10000", Playing())
            Assert.Equal("playing", Player.Device("status movie mode"))
            Assert.True(p.TopMost)
            p.Pick(p.AddFilesToPlaylistToolStripMenuItem, Player.Clip(640, 480, 30000))
            Assert.Equal("10000", Playing())
            p.Press(Keys.PageDown)
            p.Press(Keys.PageDown)
            Assert.Equal("30000", Playing())
        End Using
    End Sub

    <Fact>
    Public Sub NextWrapsToTheFirstAndPreviousStopsAtTheFirst()
        Using p As New Player()
            p.Pick(p.AddFilesToPlaylistToolStripMenuItem, """" & Player.Clip(640, 480, 10000) & """ """ & Player.Clip(640, 480, 20000) & """")
            p.NextInPlaylistToolStripMenuItem.PerformClick()
            Assert.Equal("20000", Playing())
            p.Press(Keys.PageDown)
            Assert.Equal("10000", Playing())
            Player.Device("pause movie")
            p.Press(Keys.PageUp)
            Assert.Equal("paused", Player.Device("status movie mode"))
            p.Press(Keys.PageDown)
            p.PreviousSongToolStripMenuItem.PerformClick()
            Assert.Equal("10000", Playing())
            Assert.Equal("playing", Player.Device("status movie mode"))
        End Using
    End Sub

    <Fact>
    Public Sub SavePlaylistWritesOnePathALineAndCancelWritesNothing()
        Using p As New Player()
            Dim clips As String() = {Player.Clip(640, 480, 10000), Player.Clip(640, 480, 20000)}
            p.Pick(p.AddFilesToPlaylistToolStripMenuItem, """" & String.Join(""" """, clips) & """")
            Dim list As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".vfp")
            Assert.Equal(1, p.Pick(p.SavePlaylistToolStripMenuItem1, list))
            Assert.Equal(clips, IO.File.ReadAllLines(list))
            IO.File.Delete(list)
            Assert.Equal(0, p.Pick(p.SavePlaylistToolStripMenuItem1, Nothing))
            Assert.False(IO.File.Exists(list))
        End Using
    End Sub

    <Fact>
    Public Sub OpenPlaylistReplacesTheListWithThePathsThatExistAndPlaysTheFirst()
        Using p As New Player()
            p.Pick(p.AddFilesToPlaylistToolStripMenuItem, Player.Clip(640, 480, 30000))
            Dim list As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".vfp")
            IO.File.WriteAllLines(list, {Player.Clip(640, 480, 10000), "/no/such/clip.avi", Player.Clip(640, 480, 20000)})
            p.Pick(p.OpenPlaylistToolStripMenuItem1, list)
            Assert.Equal("10000", Playing())
            p.Press(Keys.PageDown)
            Assert.Equal("20000", Playing())
            p.Press(Keys.PageDown)
            Assert.Equal("10000", Playing())
        End Using
    End Sub

    ''' <summary>Lets the timer run until the device reports the given length, or a few seconds pass.</summary>
    Private Shared Sub WaitFor(ByVal length As String)
        Dim until As Date = Now.AddSeconds(5)
        Do While Playing() <> length And Now < until
            Player.Pump(50)
        Loop
    End Sub

    <Fact>
    Public Sub AtTheEndOfAClipTheNextPlaysWrappingToTheFirstAndWithNoListTheClipStaysClosed()
        Using p As New Player()
            p.Pick(p.AddFilesToPlaylistToolStripMenuItem, """" & Player.Clip(640, 480, 800) & """ """ & Player.Clip(640, 480, 1200) & """")
            WaitFor("1200")
            Assert.Equal("1200", Playing())
            WaitFor("800")
            Assert.Equal("800", Playing())
        End Using
        Using p As New Player()
            p.Pick(p.PlaySingleFileToolStripMenuItem, Player.Clip(640, 480, 800))
            Player.Pump(1500)
            Assert.Null(Player.Device("status movie mode"))
            Assert.False(p.TimerCollect.Enabled)
        End Using
    End Sub
End Class
