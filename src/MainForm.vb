' Plays video files inside PanelMovie through the Windows MCI string interface, driving one device
' opened under the alias movie. SetFileToOpen is the only place a file is opened: it closes the
' previous device, opens the new file as a child window of the panel, reads the source size to set
' the window height to the video's aspect ratio, starts playback and starts TimerCollect. Each
' timer tick polls position and length, and at the end of a file moves on through PlayListBox.
' PlayListBox is an in-memory list of paths that menu items fill, save to a text file and load
' from one. Keys, wheel and menu items seek, pause and change volume through the same alias.
Imports System.IO
Public Class MainForm
    ''' <summary>
    ''' Source width and height of the current video as MCI reports them; only Width and Height are
    ''' used, to get the height-to-width ratio for sizing the window.
    ''' </summary>
    Private VideoRectangle As Rectangle
    'movie visibility settings
    Private Leftpos As Integer
    Private Toppos As Integer
    Private MWidth As Integer
    Private MHeight As Integer
    '' retrieving movield metadata properties
    Private RectangleData As String
    Private BorderSize As Size
    Private CurrentFilePlay As String
    ''' <summary>
    ''' Holds Play, Pause or Stopped; it stays Nothing until the first file plays, and the
    ''' play/pause item matches none of its branches until then.
    ''' </summary>
    Private PPState As String
    ''' <summary>
    ''' Used as an ordered list of file paths indexed by CurrentPlayItem.
    ''' </summary>
    Private PlayListBox As New ListBox
    ''' <summary>
    ''' Playback position in milliseconds from the most recent timer tick; the seek methods step
    ''' from this value.
    ''' </summary>
    Dim CurrentPosition As Integer
    Dim newPosition As Integer
    Dim mEvent As Integer
    ''' <summary>
    ''' MCI setaudio level, kept between 0 and 1200 in steps of 20 by the key and wheel handlers and
    ''' reapplied to each newly opened file.
    ''' </summary>
    Dim Volume As Integer
    Dim TotalLength As String
    ''' <summary>
    ''' ANSI entry of the winmm MCI string interface: it sends a command and, when given a buffer
    ''' and its length, writes the reply text into it. Callers pass 0 for both when they need no
    ''' reply.
    ''' </summary>
    Private Declare Function mciSendString Lib "winmm.dll" Alias _
"mciSendStringA" (ByVal lpstrCommand As String, _
ByVal lpstrReturnString As String, ByVal uReturnLength _
As Integer, ByVal hwndCallback As Integer) As Integer
    Dim retVal As Integer
    ''' <summary>
    ''' Index in PlayListBox of the file now playing.
    ''' </summary>
    Dim CurrentPlayItem As Integer
    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BorderCalculator()

    End Sub

    Sub BorderCalculator()
        ' The frame around PanelMovie, added to the scaled video height whenever the window is sized.
        BorderSize = Me.Size - Me.PanelMovie.Size
    End Sub

    Private Sub MainForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter has no action; every other listed key maps to exit, playlist moves, seeking or
        ' volume.
        If e.KeyCode = Keys.Enter Then
        ElseIf e.KeyCode = Keys.Escape Then
            Application.Exit()
        ElseIf e.KeyCode = Keys.PageUp Then
            PreviousFileInPlaylist()
        ElseIf e.KeyCode = Keys.PageDown Then
            NextFileInPlaylist()
        ElseIf e.KeyCode = Keys.Right Then
            'seek 5 seconds forward
            PlayNext5Sec()
        ElseIf e.KeyCode = Keys.Left Then
            'seek five seconds back
            PlayBack5Sec()
        ElseIf e.KeyCode = Keys.Up Then
            'increase volume
            Volume = Volume + 20
            ' The command is sent only while the new level is in range; past the limit the level
            ' is clamped without sending, so from 1200 a step to 1220 just puts it back to 1200.
            If Volume <= 1200 Then
                retVal = mciSendString("setaudio movie volume to " & Volume, 0, 0, 0)
            Else
                Volume = 1200
            End If
        ElseIf e.KeyCode = Keys.Down Then
            'decrese volume
            Volume = Volume - 20
            If Volume >= 0 Then
                retVal = mciSendString("setaudio movie volume to " & Volume, 0, 0, 0)
            Else
                Volume = 0
            End If

        End If
    End Sub

    ''' <summary>
    ''' Wheel notches follow the same 20-step, 0 to 1200 rules as the Up and Down keys.
    ''' </summary>
    Private Sub MainForm_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
        'scrol down
        If e.Delta < 0 Then
            'volume decreases
            Volume = Volume - 20
            If Volume >= 0 Then
                retVal = mciSendString("setaudio movie volume to " & Volume, 0, 0, 0)
            Else
                Volume = 0
            End If
         
        ElseIf e.Delta > 0 Then
            'volume increases
            Volume = Volume + 20
            If Volume <= 1200 Then
                retVal = mciSendString("setaudio movie volume to " & Volume, 0, 0, 0)
            Else
                Volume = 1200
            End If
        
        End If
    End Sub

    ''' <summary>
    ''' Marks a drag in progress; MouseMove only moves the window while this is -1 and the left
    ''' button is held.
    ''' </summary>
    Private Sub MainForm_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        mEvent = -1
    End Sub

    Private Sub MainForm_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If mEvent = -1 And e.Button = Windows.Forms.MouseButtons.Left Then
            ' Centers the window on the cursor rather than keeping the grab offset: an 800x500
            ' window with the cursor at (1000, 600) is placed at (600, 350).
            Location = New Point(Control.MousePosition.X - Me.Size.Width / 2, Control.MousePosition.Y - Me.Size.Height / 2)
        End If
    End Sub

    Private Sub MainForm_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        mEvent = 0
    End Sub
    Private Sub MainForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        MWidth = Me.PanelMovie.Size.Width
        MHeight = Me.PanelMovie.Size.Height
        ' Stretches the video to fill the panel from its top-left corner on every size change,
        ' including the change ResizeEnd makes.
        retVal = mciSendString("put movie window at " & 0 & " " & 0 & " " & MWidth & " " & MHeight, 0, 0, 0)
    End Sub

    Private Sub MainForm_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        Dim NewY As Integer
        ' Keeps the user's width and derives the height from the source ratio: 640x360 video in an
        ' 800-wide panel gives 0.5625 x 800 = 450, plus the border height.
        NewY = Val(VideoRectangle.Height / VideoRectangle.Width) * Me.PanelMovie.Size.Width
        Me.Size = New Size(Me.Size.Width, NewY + BorderSize.Height)
    End Sub

    Private Sub PlaySingleFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlaySingleFileToolStripMenuItem.Click
        Me.ofdMovie.Filter = "Video Files (*.avi;*.mp4;*.mkv;*.mpg;*.wmv;*.flv;*.vob;*.divx)|*.avi;*.mp4;*.mkv;*.mpg;*.wmv;*.flv;*.vob;*.divx"
        If Me.ofdMovie.ShowDialog = Windows.Forms.DialogResult.OK Then
            SetFileToOpen(Me.ofdMovie.FileName)
        End If
    End Sub
    ''' <summary>
    ''' Loads and starts a file: it records the path, reopens the movie device on it, sizes the
    ''' window to the video and starts the timer that tracks position and end of file.
    ''' </summary>
    Sub SetFileToOpen(ByVal FilePath As String)
        CurrentFilePlay = FilePath
        ' Quotes the path so that spaces in it don't split the MCI command.
        Dim QuotedPath As String = Chr(34) & FilePath & Chr(34)
        Dim NewY As Integer
        Dim SourceResult As Integer
        'retrieves video resolution
        retVal = mciSendString("close movie", 0, 0, 0)

        ' Opening with the panel's handle as parent and child style makes MCI draw the video
        ' inside PanelMovie instead of in its own window.
        retVal = mciSendString("open " & QuotedPath & " type mpegvideo alias movie parent " & Me.PanelMovie.Handle.ToInt32 & " style child", 0, 0, 0)
        retVal = mciSendString("setaudio movie volume to " & Volume, 0, 0, 0)
        ' Positions read by the timer and passed to play from are in milliseconds only after this.
        retVal = mciSendString("set movie time format ms", 0, 0, 0)
        'resets rectangle data
        Dim MetaData As New TextBox
        With MetaData
            .Multiline = True
            .Clear()
            RectangleData = Space(128)
            SourceResult = mciSendString("where movie source", RectangleData, 128, 0)
            .Text = RectangleData.Replace(" ", vbNewLine)
            If IsNumeric(.Lines(2)) Then
                VideoRectangle.Width = .Lines(2)
            Else
                ' When the token carries extra characters after its number, only the leading run
                ' of digits is kept: the first non-digit clears Myflag and stops collecting, so
                ' "480" followed by anything else yields 480.
                Dim Mydata As String = .Lines(2)
                Dim MyData2 As New TextBox
                Dim Myflag As Integer = -1
                For Each c In Mydata
                    If IsNumeric(c) And Myflag = -1 Then
                        MyData2.AppendText(c)
                    Else
                        Myflag = 0
                    End If

                Next
                If IsNumeric(MyData2.Text) Then
                    VideoRectangle.Width = Val(MyData2.Text)
                Else
                    ' With no digits at all, as when the query failed and the buffer is still
                    ' spaces, the panel's own size is used, which keeps the current proportions.
                    VideoRectangle.Width = Me.PanelMovie.Width
                End If


            End If

            If IsNumeric(.Lines(3)) Then
                VideoRectangle.Height = .Lines(3)
            Else

                Dim Mydata As String = .Lines(3)
                Dim MyData2 As New TextBox
                Dim Myflag As Integer = -1
                For Each c In Mydata

                    If IsNumeric(c) And Myflag = -1 Then
                        MyData2.AppendText(c)
                    Else
                        Myflag = 0
                    End If

                Next
                If IsNumeric(MyData2.Text) Then
                    VideoRectangle.Height = Val(MyData2.Text)
                Else
                    VideoRectangle.Height = Me.PanelMovie.Height
                End If

            End If
        End With
        ' Same ratio sizing as ResizeEnd, done here so each new file sets the height without the
        ' user resizing.
        NewY = Val(VideoRectangle.Height / VideoRectangle.Width) * Me.PanelMovie.Size.Width
        Me.Size = New Size(Me.Size.Width, NewY + BorderSize.Height)
        PlayMovie()
        'sets timer
        TimerCollect.Start()
    End Sub

    Private Sub PlayPauseToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlayPauseToolStripMenuItem.Click
        ' Play switches to pause and drops TopMost; Pause and Stopped both resume and keep the
        ' window on top while playing.
        If PPState = "Pause" Then
            Me.TopMost = True
            Me.PlayPauseToolStripMenuItem.Image = My.Resources.btnPause
            PlayMovie()
        ElseIf PPState = "Play" Then
            Me.TopMost = False
            Me.PlayPauseToolStripMenuItem.Image = My.Resources.btnPlay
            PauseMovie()
        ElseIf PPState = "Stopped" Then
            Me.TopMost = True
            Me.PlayPauseToolStripMenuItem.Image = My.Resources.btnPlay
            PlayMovie()
        End If
    End Sub
    Private Sub RestartToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RestartToolStripMenuItem.Click
        ' Does nothing until a file has been opened.
        If CurrentFilePlay Is Nothing Then
        Else
            retVal = mciSendString("stop movie", 0, 0, 0)
            ' Seeks to the start and plays; PlayMovie then updates the state and refits the video
            ' to the panel.
            retVal = mciSendString("play movie from " & 0, 0, 0, 0)
            PlayMovie()
            TimerCollect.Start()
        End If
    End Sub

    ''' <summary>
    ''' Resumes playback, marks the state as Play and places the video window over the panel's
    ''' current size.
    ''' </summary>
    Sub PlayMovie()


        PPState = "Play"
        Me.PlayPauseToolStripMenuItem.Image = My.Resources.btnPause

        MWidth = Me.PanelMovie.Size.Width
        MHeight = Me.PanelMovie.Size.Height

        retVal = mciSendString("resume movie", 0, 0, 0)
        retVal = mciSendString("put movie window at " & Leftpos & " " & Toppos & " " & MWidth & " " & MHeight, 0, 0, 0)
        Toppos = 0
        Leftpos = 0

    End Sub

    Sub PauseMovie()

        retVal = mciSendString("pause movie", 0, 0, 0)
        PPState = "Pause"

    End Sub

    Private Sub StopToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopToolStripMenuItem.Click
        Me.PlayPauseToolStripMenuItem.Image = My.Resources.btnPlay

        newPosition = 0

        ' Playing from 0 and stopping again leaves the device halted at the start, so the next
        ' play begins from the beginning.
        retVal = mciSendString("stop movie", 0, 0, 0)
        retVal = mciSendString("play movie from " & newPosition, 0, 0, 0)
        retVal = mciSendString("stop movie", 0, 0, 0)
        PPState = "Stopped"

        TopMost = False
    End Sub

    Private Sub ForwardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ForwardToolStripMenuItem.Click
        PlayNext5Sec()

    End Sub

    Private Sub BackwardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackwardToolStripMenuItem.Click
        PlayBack5Sec()
    End Sub

    Sub PlayNext5Sec()
        ' Jumps from the last ticked position, e.g. 12000 ms to 17000 ms, and plays from there.
        newPosition = CurrentPosition + 5000
        retVal = mciSendString("play movie from " & newPosition, 0, 0, 0)
    End Sub
    Sub PlayBack5Sec()
        ' Goes back 6000 ms, one second more than the forward step, but not before the start;
        ' from 20000 it lands at 14000, from 3000 at 0.
        newPosition = Math.Max(CurrentPosition - 6000, 0)
        retVal = mciSendString("play movie from " & newPosition, 0, 0, 0)
    End Sub
    ''' <summary>
    ''' Polls the device to keep CurrentPosition fresh for seeking and to detect the end of the
    ''' file.
    ''' </summary>
    Private Sub TimerCollect_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerCollect.Tick

        Dim PositionData = Space(128)
        retVal = mciSendString("status movie position ", PositionData, 128, 0)
        CurrentPosition = Val(PositionData)

        Dim FullLength As String = Space(128)
        ' Sets milliseconds again before asking for the length, so position and length use the
        ' same unit.
        retVal = mciSendString("set movie time format ms", 0, 0, 0)
        retVal = mciSendString("status movie length ", FullLength, 128, 0)
        TotalLength = Val(FullLength)
        ' The end is taken to be the point where position equals length; then the device is closed
        ' and the next item is opened, or the first when the last has finished.
        If CurrentPosition = Val(TotalLength) Then
            TimerCollect.Stop()
            retVal = mciSendString("stop movie", 0, 0, 0)
            retVal = mciSendString("close movie", 0, 0, 0)

            Dim newIndex As Integer = CurrentPlayItem + 1

            If PlayListBox.Items.Count > newIndex Then
                CurrentPlayItem = CurrentPlayItem + 1
                SetFileToOpen(PlayListBox.Items(newIndex).ToString)
            ElseIf PlayListBox.Items.Count > 0 Then
                ' With an empty playlist neither branch runs, so a single file simply stays closed
                ' after it ends.
                CurrentPlayItem = 0
                SetFileToOpen(PlayListBox.Items(0).ToString)
            End If
        End If
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Appends the chosen files to the playlist and opens its first item; TopMost is dropped so the
    ''' dialog is not hidden behind the window.
    ''' </summary>
    Private Sub AddFilesToPlaylistToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddFilesToPlaylistToolStripMenuItem.Click
        Me.TopMost = False
        Me.ofdMovie.Multiselect = True
        Me.ofdMovie.Filter = "Video Files (*.avi;*.mp4;*.mkv;*.mpg;*.wmv;*.flv;*.vob;*.divx)|*.avi;*.mp4;*.mkv;*.mpg;*.wmv;*.flv;*.vob;*.divx"
        If Me.ofdMovie.ShowDialog = Windows.Forms.DialogResult.OK Then
            For Each s As String In Me.ofdMovie.FileNames
                PlayListBox.Items.Add(s)
            Next s
            If PlayListBox.Items.Count > 0 Then
                SetFileToOpen(PlayListBox.Items(0).ToString)
            End If
            TopMost = True
        End If
    End Sub

    Private Sub NextInPlaylistToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextInPlaylistToolStripMenuItem.Click
        NextFileInPlaylist()
    End Sub

    Private Sub PreviousSongToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviousSongToolStripMenuItem.Click
        PreviousFileInPlaylist()
    End Sub
    ''' <summary>
    ''' Moves forward and wraps: with 3 items at index 2, newIndex 3 is not below the count, so
    ''' playback returns to index 0.
    ''' </summary>
    Public Sub NextFileInPlaylist()
        Dim newIndex As Integer = CurrentPlayItem + 1
        If PlayListBox.Items.Count > newIndex Then
            CurrentPlayItem = CurrentPlayItem + 1
            SetFileToOpen(PlayListBox.Items(newIndex).ToString)
        Else
            If PlayListBox.Items.Count > 0 Then
                CurrentPlayItem = 0
                SetFileToOpen(PlayListBox.Items(0).ToString)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Moves back without wrapping; at index 0 nothing happens.
    ''' </summary>
    Public Sub PreviousFileInPlaylist()
        Dim newIndex As Integer = CurrentPlayItem - 1
        If CurrentPlayItem > 0 Then
            CurrentPlayItem = CurrentPlayItem - 1
            SetFileToOpen(PlayListBox.Items(newIndex).ToString)
        End If
    End Sub

    Private Sub SavePlaylistToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SavePlaylistToolStripMenuItem1.Click
        'first get savename
        Dim FinalLoc As String
        ' Cancel or any dialog error leaves without saving.
        Try
            sfdSaver.Title = "Save Desktop Video Player Playlist"
            sfdSaver.Filter = "VFP Playlists (*.vfp)|*.vfp"
            If sfdSaver.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try
        FinalLoc = sfdSaver.FileName
        If FinalLoc = "" Then

        Else
            'save all data to stringlist
            Dim tmpPlaylistData As New TextBox
            With tmpPlaylistData
                .Multiline = True
                For Each item As Object In PlayListBox.Items

                    ' One path per line, each followed by a line break, which is the format the
                    ' open handler reads back.
                    .AppendText(item.ToString & vbNewLine)

                Next

                Dim sw As New IO.StreamWriter(FinalLoc)
                sw.Write(tmpPlaylistData.Text)
                sw.Close()
                MsgBox("Playlist succesfully saved!")
            End With
        End If
    End Sub

    ''' <summary>
    ''' Replaces the playlist with the paths listed in a saved file and starts the first one.
    ''' </summary>
    Private Sub OpenPlaylistToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenPlaylistToolStripMenuItem1.Click
        'if filepath name is "" ...Exit
        Dim StartFile As String
        Try
            ofdPlaylist.Title = "Open Desktop Video Player Playlist"
            ofdPlaylist.Filter = "VFP Playlists (*.vfp)|*.vfp"
            If ofdPlaylist.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try
        StartFile = ofdPlaylist.FileName
        If StartFile = "" Then
        Else
            Try
                Dim StartFiles As New TextBox
                With StartFiles
                    .Multiline = True
                    ' The list is cleared before reading, so a failed or empty load leaves it
                    ' empty.
                    PlayListBox.Items.Clear()
                    If My.Computer.FileSystem.FileExists(StartFile) Then
                        .Text = My.Computer.FileSystem.ReadAllText(StartFile)
                        For Each Line In .Lines
                            ' Only lines naming existing files are kept, which also drops the
                            ' blank line after the final line break.
                            If My.Computer.FileSystem.FileExists(Line) Then
                                PlayListBox.Items.Add(Line)
                            End If
                        Next
                        If PlayListBox.Items.Count > 0 Then
                            CurrentPlayItem = 0
                            SetFileToOpen(PlayListBox.Items(0).ToString)
                        End If
                    End If
                End With
            Catch ex As Exception

            End Try


        End If

    End Sub

End Class
