''' <summary>
''' Builds the main form the way the application framework's startup does, through OnCreateMainForm
''' on a My.MyApplication subclass. It checks that the context menu is shared by the window and the
''' tray icon, and that the menu items appear in order with their images. It also checks that both
''' Esc and the Exit item dispose the window, leaving no open forms.
''' </summary>
Public Class StartTests
    ''' <summary>The program's start, as the compiler's Main runs it.</summary>
    Private Class Start
        Inherits My.MyApplication

        Public Function Form() As MainForm
            OnCreateMainForm()
            Return CType(Me.MainForm, MainForm)
        End Function
    End Class

    <Fact>
    Public Sub StartShowsTheWindowWithItsMenuImagesAndTrayIcon()
        Using form As MainForm = New Start().Form()
            form.Show()
            form.cmsDialog.Show(form, New Point(10, 10))
            Player.Pump(50)
            Assert.True(form.cmsDialog.Visible)
            Assert.Same(form.cmsDialog, form.ContextMenuStrip)
            Assert.Same(form.cmsDialog, form.SysTray.ContextMenuStrip)
            Assert.NotNull(form.SysTray.Icon)
            Assert.NotNull(form.PanelMovie.BackgroundImage)
            Dim items = form.cmsDialog.Items.OfType(Of ToolStripMenuItem)()
            Assert.Equal({"Open Videoclip", "Play / Pause", "Restart", "Stop", "Controls", "Next", "Previous", "Playlist", "Exit"}, items.Select(Function(i) i.Text))
            Assert.All(items, Sub(i) Assert.NotNull(i.Image))
        End Using
    End Sub

    <Fact>
    Public Sub EscAndMenuExitEndTheProgram()
        Dim p As New Player()
        p.Press(Keys.Escape)
        Assert.True(p.IsDisposed)
        p = New Player()
        p.ExitToolStripMenuItem.PerformClick()
        Assert.True(p.IsDisposed)
        Assert.Equal(0, Application.OpenForms.Count)
    End Sub
End Class
