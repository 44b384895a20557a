<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.cmsDialog = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PlaySingleFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.PlayPauseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ControlsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ForwardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackwardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.NextInPlaylistToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreviousSongToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.PlaylistToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddFilesToPlaylistToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenPlaylistToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SavePlaylistToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClosePlaylistToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ofdMovie = New System.Windows.Forms.OpenFileDialog()
        Me.TimerCollect = New System.Windows.Forms.Timer(Me.components)
        Me.SysTray = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.PanelMovie = New System.Windows.Forms.Panel()
        Me.btnForward = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnBackward = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenPlaylistToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SavePlaylistToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.sfdSaver = New System.Windows.Forms.SaveFileDialog()
        Me.ofdPlaylist = New System.Windows.Forms.OpenFileDialog()
        Me.cmsDialog.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmsDialog
        '
        Me.cmsDialog.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmsDialog.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PlaySingleFileToolStripMenuItem, Me.ToolStripSeparator1, Me.PlayPauseToolStripMenuItem, Me.RestartToolStripMenuItem, Me.StopToolStripMenuItem, Me.ToolStripSeparator2, Me.ControlsToolStripMenuItem, Me.ToolStripSeparator5, Me.NextInPlaylistToolStripMenuItem, Me.PreviousSongToolStripMenuItem, Me.ToolStripSeparator3, Me.PlaylistToolStripMenuItem, Me.ToolStripSeparator4, Me.ExitToolStripMenuItem})
        Me.cmsDialog.Name = "cmsDialog"
        Me.cmsDialog.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.cmsDialog.Size = New System.Drawing.Size(171, 232)
        '
        'PlaySingleFileToolStripMenuItem
        '
        Me.PlaySingleFileToolStripMenuItem.Image = My.Resources.Resources.PlaySolo
        Me.PlaySingleFileToolStripMenuItem.Name = "PlaySingleFileToolStripMenuItem"
        Me.PlaySingleFileToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.PlaySingleFileToolStripMenuItem.Text = "Open Videoclip"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(167, 6)
        '
        'PlayPauseToolStripMenuItem
        '
        Me.PlayPauseToolStripMenuItem.Image = My.Resources.Resources.btnPlay
        Me.PlayPauseToolStripMenuItem.Name = "PlayPauseToolStripMenuItem"
        Me.PlayPauseToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.PlayPauseToolStripMenuItem.Text = "Play / Pause"
        '
        'RestartToolStripMenuItem
        '
        Me.RestartToolStripMenuItem.Image = My.Resources.Resources.Restart
        Me.RestartToolStripMenuItem.Name = "RestartToolStripMenuItem"
        Me.RestartToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.RestartToolStripMenuItem.Text = "Restart"
        '
        'StopToolStripMenuItem
        '
        Me.StopToolStripMenuItem.Image = My.Resources.Resources._Stop
        Me.StopToolStripMenuItem.Name = "StopToolStripMenuItem"
        Me.StopToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.StopToolStripMenuItem.Text = "Stop"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(167, 6)
        '
        'ControlsToolStripMenuItem
        '
        Me.ControlsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ForwardToolStripMenuItem, Me.BackwardToolStripMenuItem})
        Me.ControlsToolStripMenuItem.Image = My.Resources.Resources.Controls
        Me.ControlsToolStripMenuItem.Name = "ControlsToolStripMenuItem"
        Me.ControlsToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ControlsToolStripMenuItem.Text = "Controls"
        '
        'ForwardToolStripMenuItem
        '
        Me.ForwardToolStripMenuItem.Image = My.Resources.Resources.ForwardIcon
        Me.ForwardToolStripMenuItem.Name = "ForwardToolStripMenuItem"
        Me.ForwardToolStripMenuItem.Size = New System.Drawing.Size(125, 22)
        Me.ForwardToolStripMenuItem.Text = "Forward"
        '
        'BackwardToolStripMenuItem
        '
        Me.BackwardToolStripMenuItem.Image = My.Resources.Resources.backwardIcon
        Me.BackwardToolStripMenuItem.Name = "BackwardToolStripMenuItem"
        Me.BackwardToolStripMenuItem.Size = New System.Drawing.Size(125, 22)
        Me.BackwardToolStripMenuItem.Text = "Backward"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(167, 6)
        '
        'NextInPlaylistToolStripMenuItem
        '
        Me.NextInPlaylistToolStripMenuItem.Image = My.Resources.Resources.NextIcon
        Me.NextInPlaylistToolStripMenuItem.Name = "NextInPlaylistToolStripMenuItem"
        Me.NextInPlaylistToolStripMenuItem.ShortcutKeyDisplayString = "Page Down"
        Me.NextInPlaylistToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.NextInPlaylistToolStripMenuItem.Text = "Next"
        '
        'PreviousSongToolStripMenuItem
        '
        Me.PreviousSongToolStripMenuItem.Image = My.Resources.Resources.PreviousIcon
        Me.PreviousSongToolStripMenuItem.Name = "PreviousSongToolStripMenuItem"
        Me.PreviousSongToolStripMenuItem.ShortcutKeyDisplayString = "Page Up"
        Me.PreviousSongToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.PreviousSongToolStripMenuItem.Text = "Previous"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(167, 6)
        '
        'PlaylistToolStripMenuItem
        '
        Me.PlaylistToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddFilesToPlaylistToolStripMenuItem, Me.OpenPlaylistToolStripMenuItem1, Me.SavePlaylistToolStripMenuItem1})
        Me.PlaylistToolStripMenuItem.Image = My.Resources.Resources.Playlist
        Me.PlaylistToolStripMenuItem.Name = "PlaylistToolStripMenuItem"
        Me.PlaylistToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.PlaylistToolStripMenuItem.Text = "Playlist"
        '
        'AddFilesToPlaylistToolStripMenuItem
        '
        Me.AddFilesToPlaylistToolStripMenuItem.Image = My.Resources.Resources.AddVideo
        Me.AddFilesToPlaylistToolStripMenuItem.Name = "AddFilesToPlaylistToolStripMenuItem"
        Me.AddFilesToPlaylistToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.AddFilesToPlaylistToolStripMenuItem.Text = "Add files to Playlist"
        '
        'OpenPlaylistToolStripMenuItem1
        '
        Me.OpenPlaylistToolStripMenuItem1.Image = My.Resources.Resources.OpenList
        Me.OpenPlaylistToolStripMenuItem1.Name = "OpenPlaylistToolStripMenuItem1"
        Me.OpenPlaylistToolStripMenuItem1.Size = New System.Drawing.Size(174, 22)
        Me.OpenPlaylistToolStripMenuItem1.Text = "Open Playlist"
        '
        'SavePlaylistToolStripMenuItem1
        '
        Me.SavePlaylistToolStripMenuItem1.Image = My.Resources.Resources.SaveList
        Me.SavePlaylistToolStripMenuItem1.Name = "SavePlaylistToolStripMenuItem1"
        Me.SavePlaylistToolStripMenuItem1.Size = New System.Drawing.Size(174, 22)
        Me.SavePlaylistToolStripMenuItem1.Text = "Save Playlist"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(167, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Image = My.Resources.Resources.exitIcon
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.ShortcutKeyDisplayString = "Esc"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'ClosePlaylistToolStripMenuItem
        '
        Me.ClosePlaylistToolStripMenuItem.Name = "ClosePlaylistToolStripMenuItem"
        Me.ClosePlaylistToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ClosePlaylistToolStripMenuItem.Text = "Close Playlist"
        '
        'TimerCollect
        '
        Me.TimerCollect.Interval = 500
        '
        'SysTray
        '
        Me.SysTray.ContextMenuStrip = Me.cmsDialog
        Me.SysTray.Icon = CType(resources.GetObject("SysTray.Icon"), System.Drawing.Icon)
        Me.SysTray.Text = "Media Player Frame Window"
        Me.SysTray.Visible = True
        '
        'PanelMovie
        '
        Me.PanelMovie.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PanelMovie.BackgroundImage = My.Resources.Resources.DesktopPlayerSplash
        Me.PanelMovie.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PanelMovie.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelMovie.Enabled = False
        Me.PanelMovie.Location = New System.Drawing.Point(0, 0)
        Me.PanelMovie.Name = "PanelMovie"
        Me.PanelMovie.Size = New System.Drawing.Size(414, 244)
        Me.PanelMovie.TabIndex = 1
        '
        'btnForward
        '
        Me.btnForward.Image = My.Resources.Resources.ForwardIcon
        Me.btnForward.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnForward.Name = "btnForward"
        Me.btnForward.ShortcutKeyDisplayString = "Right"
        Me.btnForward.Size = New System.Drawing.Size(178, 30)
        Me.btnForward.Text = "Forward"
        '
        'btnBackward
        '
        Me.btnBackward.Image = My.Resources.Resources.backwardIcon
        Me.btnBackward.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnBackward.Name = "btnBackward"
        Me.btnBackward.ShortcutKeyDisplayString = "Left"
        Me.btnBackward.Size = New System.Drawing.Size(178, 30)
        Me.btnBackward.Text = "Backward"
        '
        'OpenPlaylistToolStripMenuItem
        '
        Me.OpenPlaylistToolStripMenuItem.Image = My.Resources.Resources.OpenList
        Me.OpenPlaylistToolStripMenuItem.Name = "OpenPlaylistToolStripMenuItem"
        Me.OpenPlaylistToolStripMenuItem.Size = New System.Drawing.Size(178, 30)
        Me.OpenPlaylistToolStripMenuItem.Text = "Open Playlist"
        '
        'SavePlaylistToolStripMenuItem
        '
        Me.SavePlaylistToolStripMenuItem.Image = My.Resources.Resources.SaveList
        Me.SavePlaylistToolStripMenuItem.Name = "SavePlaylistToolStripMenuItem"
        Me.SavePlaylistToolStripMenuItem.Size = New System.Drawing.Size(178, 30)
        Me.SavePlaylistToolStripMenuItem.Text = "Save Playlist"
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(414, 244)
        Me.ContextMenuStrip = Me.cmsDialog
        Me.ControlBox = False
        Me.Controls.Add(Me.PanelMovie)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MainForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.cmsDialog.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmsDialog As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PlaySingleFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ControlsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnForward As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnBackward As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NextInPlaylistToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreviousSongToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PlaylistToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenPlaylistToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SavePlaylistToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClosePlaylistToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ofdMovie As System.Windows.Forms.OpenFileDialog
    Friend WithEvents StopToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PanelMovie As System.Windows.Forms.Panel
    Friend WithEvents TimerCollect As System.Windows.Forms.Timer
    Friend WithEvents ForwardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackwardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddFilesToPlaylistToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenPlaylistToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SavePlaylistToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlayPauseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SysTray As System.Windows.Forms.NotifyIcon
    Friend WithEvents RestartToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sfdSaver As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ofdPlaylist As System.Windows.Forms.OpenFileDialog

End Class
