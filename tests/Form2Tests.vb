' Form2 as the program builds it, driven with the mouse events that Windows Forms would raise.
Public Class Form2Tests

    Private Shared Sub Mouse(ByVal target As Control, ByVal handler As String, ByVal x As Integer, ByVal y As Integer, Optional ByVal button As MouseButtons = MouseButtons.Left)
        ' Invoking the protected handler through reflection dispatches virtually, so the target's
        ' override runs without a real pointer; each event reports one click and no wheel delta.
        GetType(Control).GetMethod(handler, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(target, {New MouseEventArgs(button, 1, x, y, 0)})
    End Sub

    ''' <summary>
    ''' Presses at (x, y) and releases at releaseX when one is given, otherwise at x; y stays the
    ''' same for both.
    ''' </summary>
    Private Shared Sub Click(ByVal target As Control, ByVal x As Integer, ByVal y As Integer, Optional ByVal button As MouseButtons = MouseButtons.Left, Optional ByVal releaseX As Integer = -1)
        Mouse(target, "OnMouseDown", x, y, button)
        Mouse(target, "OnMouseUp", If(releaseX < 0, x, releaseX), y, button)
    End Sub

    Private Shared Function Shown() As Form2
        Dim Form As New Form2()
        Form.Show()
        ' Pumps the messages queued by Show before the test inspects the form.
        Application.DoEvents()
        Return Form
    End Function

    Private Shared Function Part(Of T As Control)(ByVal form As Form2) As T
        ' Looks only inside the form's first control; Single throws unless exactly one control of
        ' type T is there.
        Return form.Controls(0).Controls.OfType(Of T)().Single()
    End Function

    Private Shared Sub WaitFor(ByVal done As Func(Of Boolean))
        ' Polls up to 101 times, 100 ms apart, and returns quietly on timeout, so the caller's own
        ' assertion reports the failure.
        For Waited As Integer = 0 To 100
            If done() Then Return
            Application.DoEvents()
            Threading.Thread.Sleep(100)
        Next
    End Sub

    Private Shared Function Run(ByVal file As String, ByVal args As String) As String
        Dim Tool As Process = Process.Start(New ProcessStartInfo(file, args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim Exited As Boolean = Tool.WaitForExit(30000)
        ' A tool still running after 30 seconds is killed before the assertion fails, so no
        ' process is left behind.
        If Not Exited Then Tool.Kill()
        Assert.True(Exited)
        Return Tool.StandardOutput.ReadToEnd()
    End Function

    <Fact>
    Public Sub StartShowsThePatchWindowAndItsCloseButtonEndsTheProgram()
        Application.DoEvents() ' lets X drop the windows of the forms that other tests closed
        Using App As Process = Process.Start("mono", """" & GetType(Form2).Assembly.Location & """")
            Try
                ' With --sync, xdotool waits until a window with that title exists, so this also
                ' waits for the started program to show its form; --shell prints KEY=VALUE lines,
                ' one of them WIDTH=.
                Dim Geometry As String = Run("xdotool", "search --sync --name ""Patch File Update"" getwindowgeometry --shell")
                ' Substring(6) drops the six characters of "WIDTH=".
                Dim Width As Integer = CInt(Geometry.Split({vbLf}, StringSplitOptions.None).Single(Function(l) l.StartsWith("WIDTH=")).Substring(6))
                ' The close button's centre, as Mono scales the form to its font.
                Run("xdotool", String.Format("search --name ""Patch File Update"" mousemove --window %1 {0} 16 click 1", Width * 264 \ 284))
                ' The test passes only if the click closed the form and the program then ended by
                ' itself within 20 seconds.
                Assert.True(App.WaitForExit(20000))
            Finally
                If Not App.HasExited Then App.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ThemePaintsTheFormTitleAboveTheVersions()
        Using Form As Form2 = Shown()
            ' Expects exactly these visible labels, in this order, in the container's control
            ' collection.
            Dim Texts As String() = Form.Controls(0).Controls.OfType(Of Label)().Where(Function(l) l.Visible).Select(Function(l) l.Text).ToArray()
            Assert.Equal({"1.077b", "1.098b", "Patch Version:", "Game Version:"}, Texts)
            Dim TitleInk = Function() As Integer
                               Using Shot As New Bitmap(Form.Width, Form.Height)
                                   Form.Controls(0).DrawToBitmap(Shot, New Rectangle(Point.Empty, Shot.Size))
                                   ' Counts pixels in the top-left 150 by 30 block whose red
                                   ' channel exceeds 120, with x = i Mod 150 and y = i \ 150; the
                                   ' theme's bar (40) and edge (15) stay below that, while its
                                   ' title text (205) does not.
                                   Return Enumerable.Range(0, 150 * 30).Count(Function(i) Shot.GetPixel(i Mod 150, i \ 150).R > 120)
                               End Using
                           End Function
            Assert.NotEqual(0, TitleInk())
            Form.Text = ""
            ' Once the title is cleared, the block must hold no such pixels, which shows the
            ' earlier ink came from the form's text.
            Assert.Equal(0, TitleInk())
        End Using
    End Sub

    <Fact>
    Public Sub LeftDragOnTheTitleBarAloneMovesTheForm()
        Using Form As Form2 = Shown()
            Dim Theme As ExcisionTheme = Form.Controls.OfType(Of ExcisionTheme)().Single()
            Dim Start As Point = Form.Location
            ' A left drag on the title bar (y 10 is under 32), a right drag there, and a left drag
            ' below it; the trailing buttonless move checks that OnMouseUp stopped the dragging.
            For Each Drag In {New With {.Y = 10, .Button = MouseButtons.Left}, New With {.Y = 10, .Button = MouseButtons.Right}, New With {.Y = 100, .Button = MouseButtons.Left}}
                Mouse(Theme, "OnMouseDown", 50, Drag.Y, Drag.Button)
                Mouse(Theme, "OnMouseMove", 80, Drag.Y + 20, Drag.Button)
                Mouse(Theme, "OnMouseUp", 80, Drag.Y + 20, Drag.Button)
                Mouse(Theme, "OnMouseMove", 120, Drag.Y + 60, MouseButtons.None)
            Next
            ' Only the first drag moves the form, by (80 - 50, 30 - 10) = (30, 20).
            Assert.Equal(Start + New Size(30, 20), Form.Location)
        End Using
    End Sub

    <Fact>
    Public Sub LeftClickOnUpdateHandsThePatchUrlToTheShell()
        ' Mono runs a URL as a program path below the working directory before it looks for a browser.
        Dim Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Dim Shell As String = Path.Combine(Folder, "http:", "patches.example", "patchfile")
        Directory.CreateDirectory(Path.GetDirectoryName(Shell))
        ' The script appends the path it was run as to "called" in the working directory.
        File.WriteAllText(Shell, "#!/bin/sh" & vbLf & "echo ""$0"" >> called" & vbLf)
        Run("chmod", "+x """ & Shell & """")
        Dim Before As String = Environment.CurrentDirectory
        ' Folder becomes the working directory so the relative lookup finds the script; Finally
        ' restores it.
        Environment.CurrentDirectory = Folder
        Try
            Using Form As Form2 = Shown()
                Dim Button As ExcisionButtonBlue = Part(Of ExcisionButtonBlue)(Form)
                ' The right click and the left press released outside must not fire, so only the
                ' third click may reach the shell.
                Click(Button, 10, 10, MouseButtons.Right)
                Click(Button, 10, 10, releaseX:=Button.Width + 10)
                Click(Button, 10, 10)
            End Using
            Dim Called As String = Path.Combine(Folder, "called")
            WaitFor(Function() File.Exists(Called))
            ' The extra wait gives any unwanted second call time to append a line before Single
            ' demands exactly one.
            Threading.Thread.Sleep(500)
            Assert.EndsWith("http://patches.example/patchfile", File.ReadAllLines(Called).Single())
        Finally
            Environment.CurrentDirectory = Before
        End Try
    End Sub

    <Fact>
    Public Sub ControlBoxMinimizesOnTheLeftAndClosesOnTheRight()
        Using Form As Form2 = Shown()
            Dim Box As ExcisionControlBox = Part(Of ExcisionControlBox)(Form)
            ' Pressing on minimize and releasing on close does nothing, and a right click on close
            ' only shows hover.
            Click(Box, 5, 5, releaseX:=Box.Width - 5)
            Click(Box, Box.Width - 5, 5, MouseButtons.Right)
            Assert.False(Form.IsDisposed)
            Click(Box, 5, 5)
            ' Minimizing may complete through window messages, so the test polls for it.
            WaitFor(Function() Form.WindowState = FormWindowState.Minimized)
            Assert.Equal(FormWindowState.Minimized, Form.WindowState)
            Click(Box, Box.Width - 5, 5)
            ' Closing a form shown without ShowDialog disposes it.
            Assert.True(Form.IsDisposed)
        End Using
    End Sub
End Class
