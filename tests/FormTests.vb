Imports System.IO
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Launches the built program as a separate process and checks that a new window with the form's
''' title appears and the process keeps running.
''' </summary>
Public Class StartTests
    Const Title = "鼠标检测    鼠标维修请淘宝访问""示例店铺"""

    ' Counts the top-level windows on the display that bear the form's title.
    Private Shared Function WindowsWithTitle() As Integer
        ' Lists every window on the display as a tree, and each window name appears in double
        ' quotes. Output is read as UTF-8 so the non-ASCII title can be matched.
        Dim info As New ProcessStartInfo("xwininfo", "-root -tree") With {.UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = Text.Encoding.UTF8}
        ' Forces the tool's locale to UTF-8 so the title is printed in the same encoding the
        ' reader decodes with.
        info.EnvironmentVariables("LC_ALL") = "C.UTF-8"
        Using lister = Process.Start(info)
            Dim lines = lister.StandardOutput.ReadToEnd().Split(ControlChars.Lf)
            ' Wraps the title in quotes so it is matched as a whole window name. The title itself
            ' contains literal quote characters, which stay inside the match.
            Return lines.Count(Function(line) line.Contains("""" & Title & """"))
        End Using
    End Function

    <Fact>
    Public Sub ProgramOpensItsWindowAndKeepsRunning()
        ' Windows with this title that are already open are counted first, so only a newly opened
        ' one makes the count rise.
        Dim before = WindowsWithTitle()
        ' Runs the executable under mono from the test assembly's folder, where it is expected to
        ' sit next to Form1's assembly.
        Dim info As New ProcessStartInfo("mono", "mousetest.exe") With {.UseShellExecute = False, .WorkingDirectory = Path.GetDirectoryName(GetType(Form1).Assembly.Location)}
        Using program = Process.Start(info)
            Try
                Dim opened = False
                ' Polls up to 60 times at 500 ms, about 30 seconds in all. It stops early when the
                ' window appears or the process has exited.
                For attempt = 1 To 60
                    Threading.Thread.Sleep(500)
                    opened = WindowsWithTitle() > before
                    If opened OrElse program.HasExited Then Exit For
                Next
                Assert.True(opened, "the program's window did not appear")
                ' The program must still be running after its window has appeared.
                Assert.False(program.HasExited)
            Finally
                ' Runs even when an assertion fails, so a running program is never left behind.
                If Not program.HasExited Then program.Kill()
            End Try
        End Using
    End Sub
End Class

''' <summary>
''' xUnit builds a new instance for each test, so every test gets a fresh Form1 that is shown in the
''' constructor and disposed afterwards.
''' </summary>
Public Class FormTests
    Implements IDisposable

    Private ReadOnly form As New Form1()
    Private ReadOnly box As PictureBox
    Private ReadOnly folder As String = Path.GetDirectoryName(GetType(Form1).Assembly.Location)

    Public Sub New()
        form.Show()
        ' Lets the form finish creating and painting itself before any test reads pixels from the
        ' screen.
        Application.DoEvents()
        box = CType(form.Controls("PictureBox1"), PictureBox)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    ' Raises the box's event through its protected On... method, so that Form1's Handles clauses run.
    Private Sub Raise(handler As String, args As EventArgs)
        ' Looks up the protected On... method on Control by name. The name must be one that
        ' Control declares, otherwise Invoke is called on Nothing.
        GetType(Control).GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(box, {args})
    End Sub

    Private Sub Mouse(handler As String, button As MouseButtons, x As Integer, y As Integer, Optional delta As Integer = 0)
        ' The click count is always 1, and the wheel delta defaults to 0 for non-wheel events.
        Raise(handler, New MouseEventArgs(button, 1, x, y, delta))
    End Sub

    Private Function Shown(name As String) As String
        Return form.Controls(name).Text
    End Function

    Private Sub Click(name As String)
        CType(form.Controls(name), Button).PerformClick()
    End Sub

    ' The colour on screen inside the dot that the form draws at (x, y) of the box.
    Private Function Pixel(x As Integer, y As Integer) As Integer
        Application.DoEvents()
        Using shot As New Bitmap(1, 1), g = Graphics.FromImage(shot)
            ' Maps the box point (x+1, y+1) to screen coordinates, so for a dot at (100, 100) the
            ' pixel at box point (101, 101) is read. The form must be visible and uncovered.
            g.CopyFromScreen(box.PointToScreen(New Point(x + 1, y + 1)), Point.Empty, New Size(1, 1))
            Return shot.GetPixel(0, 0).ToArgb()
        End Using
    End Function

    <Fact>
    Public Sub MoveShowsThePositionInTheBox()
        Mouse("OnMouseMove", MouseButtons.None, 12, 34)
        Assert.Equal("位置 X:12 Y:34", Shown("Label1"))
    End Sub

    <Theory>
    <InlineData(MouseButtons.Left, "左键", &HFFFF4500, &HFFC00000)>
    <InlineData(MouseButtons.Middle, "中键", &HFF00BFFF, &HFF0000C0)>
    <InlineData(MouseButtons.Right, "右键", &HFF00FF00, &HFF00C000)>
    <InlineData(MouseButtons.XButton1, "X1键", &HFFFF69B4, &HFFFF1493)>
    <InlineData(MouseButtons.XButton2, "X2键", &HFFFFEFD5, &HFFEEE8AA)>
    Public Sub EachButtonShowsItsPressReleaseAndDoubleClick(button As MouseButtons, name As String, pressed As Integer, released As Integer)
        Mouse("OnMouseDown", button, 100, 100)
        Assert.Equal(name & "按下", Shown("Label3"))
        Assert.Equal(pressed, form.Controls("Label5").BackColor.ToArgb())
        Assert.Equal(pressed, Pixel(100, 100))
        ' Releasing at another point lets the release dot be sampled apart from the press dot.
        Mouse("OnMouseUp", button, 200, 100)
        Assert.Equal(name & "抬起", Shown("Label3"))
        Assert.Equal(released, form.Controls("Label5").BackColor.ToArgb())
        Assert.Equal(released, Pixel(200, 100))
        Mouse("OnMouseDoubleClick", button, 200, 100)
        Assert.Equal(name & "双击", Shown("Label4"))
    End Sub

    <Fact>
    Public Sub NoButtonKeepsThePreviousPenColour()
        ' A right press first sets the pen to &HFF00FF00, the value the Right row expects for a
        ' press. The later None events must keep it.
        Mouse("OnMouseDown", MouseButtons.Right, 10, 10)
        Mouse("OnMouseDown", MouseButtons.None, 100, 100)
        Assert.Equal("none键按下", Shown("Label3"))
        Assert.Equal(&HFF00FF00, Pixel(100, 100))
        Mouse("OnMouseUp", MouseButtons.None, 200, 100)
        Assert.Equal("none键抬起", Shown("Label3"))
        Assert.Equal(&HFF00FF00, Pixel(200, 100))
        Mouse("OnMouseDoubleClick", MouseButtons.None, 200, 100)
        Assert.Equal("none键双击", Shown("Label4"))
    End Sub

    <Fact>
    Public Sub UnknownButtonsAreNamedSo()
        ' A combination of two flags matches no single button, so it is expected to be named as
        ' unknown.
        Dim both = MouseButtons.Left Or MouseButtons.Right
        Mouse("OnMouseDown", both, 100, 100)
        Assert.Equal("未知按键按下", Shown("Label3"))
        Mouse("OnMouseUp", both, 100, 100)
        Assert.Equal("未知按键抬起", Shown("Label3"))
        Mouse("OnMouseDoubleClick", both, 100, 100)
        Assert.Equal("未知按键双击", Shown("Label4"))
    End Sub

    <Fact>
    Public Sub HeldButtonDrawsATrailAndMovesAfterReleaseDrawNothing()
        Dim background = Pixel(300, 300)
        Mouse("OnMouseDown", MouseButtons.Left, 100, 100)
        ' With the left button held, a move draws at the new point in the left-press colour, which
        ' is the same value as Color.OrangeRed.
        Mouse("OnMouseMove", MouseButtons.Left, 150, 120)
        Assert.Equal(Color.OrangeRed.ToArgb(), Pixel(150, 120))
        Mouse("OnMouseUp", MouseButtons.Left, 160, 120)
        ' After release, a move to an untouched point must leave that point at its background
        ' colour.
        Mouse("OnMouseMove", MouseButtons.None, 300, 300)
        Assert.Equal(background, Pixel(300, 300))
    End Sub

    <Fact>
    Public Sub WheelCountsOneStepAnEvent()
        ' Entering the box must give it focus, which the wheel handling relies on.
        Raise("OnMouseEnter", EventArgs.Empty)
        Assert.True(box.Focused)
        ' A delta of 240, two notches, still counts as one step.
        Mouse("OnMouseWheel", MouseButtons.None, 0, 0, 240)
        Assert.Equal("滚轮转动：1", Shown("Label2"))
        Mouse("OnMouseWheel", MouseButtons.None, 0, 0, 0)
        ' Starting from 1, a zero-delta event followed by a -120 event must leave -1 shown.
        Mouse("OnMouseWheel", MouseButtons.None, 0, 0, -120)
        Assert.Equal("滚轮转动：-1", Shown("Label2"))
    End Sub

    <Fact>
    Public Sub DoubleClickStaysUntilTheNextPress()
        Assert.Equal("", Shown("Label4"))
        Mouse("OnMouseDoubleClick", MouseButtons.Left, 100, 100)
        Assert.Equal("左键双击", Shown("Label4"))
        Mouse("OnMouseDown", MouseButtons.Left, 100, 100)
        ' A new press clears the double-click text.
        Assert.Equal("", Shown("Label4"))
    End Sub

    <Fact>
    Public Sub ClearWipesTheDots()
        Dim background = Pixel(100, 100)
        Mouse("OnMouseDown", MouseButtons.Left, 100, 100)
        Assert.NotEqual(background, Pixel(100, 100))
        Click("Button1")
        Assert.Equal(background, Pixel(100, 100))
    End Sub

    <Fact>
    Public Sub ShopResizesTheWindowAndShowsThePictureBeforeTheHandOff()
        Environment.CurrentDirectory = folder
        ' The click is expected to throw Win32Exception when it hands off to another program. The
        ' checks below show the window and picture changes were made before the throw.
        Assert.Throws(Of ComponentModel.Win32Exception)(Sub() Click("Button3"))
        Dim height = Screen.PrimaryScreen.WorkingArea.Height
        Assert.Equal(0, form.Top)
        Assert.Equal(height, form.Height)
        ' Width is the working-area height divided by 1.4 and rounded by CInt. For example, a
        ' height of 1000 gives 714.
        Assert.Equal(CInt(height / 1.4), form.Width)
        Assert.Equal(New Size(50, 70), box.Image.Size)
    End Sub

    <Fact>
    Public Sub HelpDocumentIsHandedOnWithoutError()
        ' The help file must be a MIME multipart/related document placed beside the test assembly.
        Dim help = File.ReadAllText(Path.Combine(folder, "软件使用必读.mht"))
        Assert.StartsWith("MIME-Version: 1.0", help)
        Assert.Contains("multipart/related", help)
        Environment.CurrentDirectory = folder
        ' Passes as long as the click raises no exception.
        Click("Button4")
    End Sub
End Class
