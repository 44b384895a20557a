''' <summary>
''' The player's window as the tests drive it: the protected key, wheel, mouse and resize handlers
''' are reached through this subclass, and the device is asked through the same winmm as the player's.
''' </summary>
Public Class Player
    Inherits MainForm

    Private Declare Function mciSendString Lib "winmm.dll" Alias "mciSendStringA" (ByVal command As String, ByVal reply As String, ByVal length As Integer, ByVal callback As Integer) As Integer

    Public Sub New()
        Show()
        Pump(50)
    End Sub

    ''' <summary>The frame as it stood when the window loaded: the player adds its height to the video's.</summary>
    Public Frame As Size

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        Frame = Size - PanelMovie.Size
        MyBase.OnLoad(e)
    End Sub

    Public Sub Press(ByVal key As Keys)
        OnKeyDown(New KeyEventArgs(key))
    End Sub

    Public Sub Wheel(ByVal delta As Integer)
        OnMouseWheel(New MouseEventArgs(MouseButtons.None, 0, 0, 0, delta))
    End Sub

    Public Sub LeftButton(ByVal down As Boolean)
        If down Then OnMouseDown(New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)) Else OnMouseUp(New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
    End Sub

    Public Sub MoveWithLeftButton()
        OnMouseMove(New MouseEventArgs(MouseButtons.Left, 0, 0, 0, 0))
    End Sub

    Public Sub EndResize()
        OnResizeEnd(EventArgs.Empty)
    End Sub

    ''' <summary>The device's reply to a command, or Nothing where it answers with an error.</summary>
    Public Shared Function Device(ByVal command As String) As String
        Dim reply As String = Space(128)
        If mciSendString(command, reply, 128, 0) <> 0 Then Return Nothing
        Return reply.TrimEnd(" "c, Chr(0))
    End Function

    ''' <summary>Lets the window handle its messages and timer ticks for the given time.</summary>
    Public Shared Sub Pump(ByVal ms As Integer)
        Dim until As Date = Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop While Now < until
    End Sub

    ''' <summary>
    ''' Clicks the menu item and answers the dialogs it opens: a file dialog gets the path typed into
    ''' its file name box and confirmed, or is cancelled where the path is Nothing; a message box is
    ''' closed. Returns how many message boxes there were.
    ''' </summary>
    Public Function Pick(ByVal item As ToolStripMenuItem, ByVal path As String) As Integer
        Dim messages As Integer = 0
        Dim answer As New Timer With {.Interval = 100}
        AddHandler answer.Tick, Sub()
                                    For Each dialog As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        If dialog.GetType().Name = "MessageBoxForm" Then
                                            messages += 1
                                            dialog.Close()
                                        ElseIf dialog.GetType().Name = "DialogForm" Then
                                            If path IsNot Nothing Then dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) And c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                                            Call If(path Is Nothing, dialog.CancelButton, dialog.AcceptButton).PerformClick()
                                        End If
                                    Next
                                End Sub
        answer.Start()
        item.PerformClick()
        answer.Stop()
        answer.Dispose()
        Pump(50)
        Return messages
    End Function

    ''' <summary>Writes the headers of an AVI clip, all that the device reads: 25 frames a second.</summary>
    Public Shared Function Clip(ByVal width As Integer, ByVal height As Integer, ByVal ms As Integer) As String
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), width & "x" & height & "-" & ms & "-" & Guid.NewGuid().ToString("N") & ".avi")
        Using w As New IO.BinaryWriter(IO.File.Create(path))
            w.Write("RIFF".ToCharArray()) : w.Write(80) : w.Write("AVI LIST".ToCharArray()) : w.Write(68)
            w.Write("hdrlavih".ToCharArray()) : w.Write(56)
            For Each field As Integer In {40000, 0, 0, 0, ms \ 40, 0, 1, 0, width, height, 0, 0, 0, 0}
                w.Write(field)
            Next
        End Using
        Return path
    End Function

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Device("close movie")
        MyBase.Dispose(disposing)
    End Sub
End Class
