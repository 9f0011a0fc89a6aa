''' <summary>
''' Turns a picture box into a mouse test surface: the pointer position, the wheel step count and
''' the last button pressed, released or double-clicked are shown in labels, and dots are drawn
''' where the mouse is pressed, dragged and released. MouseDown sets Drawdot and picks a pen colour
''' for the button, MouseMove draws with that pen while Drawdot is set, and MouseUp switches to a
''' darker release colour, draws a final dot and clears Drawdot. Dots are painted through
''' CreateGraphics straight onto the control, not into PictureBox1.Image. The buttons clear or load
''' the picture box image and launch an external program, a folder, a web page or a document.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Net wheel count: plus one for each upward wheel event and minus one for any other, shown in
    ''' Label2.
    ''' </summary>
    Dim wheelSteps As Integer
    ''' <summary>
    ''' True between a press and its release; MouseMove draws only while it is set.
    ''' </summary>
    Dim Drawdot As Boolean
    Dim bmp As Bitmap
    ''' <summary>
    ''' Shared by all the drawing handlers; its colour is whatever the last MouseDown or MouseUp
    ''' chose.
    ''' </summary>
    Dim mypen As New Pen(Color.Red, 3)

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        wheelSteps = 0
        Drawdot = False
        Label4.Text = ""
    End Sub
    Private Sub PictureBox1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseEnter
        ' Gives the picture box focus so the wheel events below reach it.
        PictureBox1.Focus()
    End Sub
    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        Dim mygraphics As Graphics = PictureBox1.CreateGraphics()
        Label1.Text = "位置 X:" & e.X & " Y:" & e.Y
        ' Draws a 3 by 3 ellipse with its top-left corner at the pointer; a new Graphics is
        ' created and disposed on every move.
        If Drawdot Then mygraphics.DrawEllipse(mypen, e.X, e.Y, 3, 3)
        mygraphics.Dispose()
    End Sub
    Private Sub PictureBox1_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseWheel
        ' Counts one step per event whatever the magnitude, so a Delta of -240 still subtracts
        ' only 1, and a Delta of 0 falls into the decrement.
        If e.Delta > 0 Then
            wheelSteps = wheelSteps + 1
        Else
            wheelSteps = wheelSteps - 1
        End If
        Label2.Text = "滚轮转动：" & wheelSteps
    End Sub
    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        Dim mygraphics As Graphics = PictureBox1.CreateGraphics()
        ' Clears the double-click text on every press; the double-click event follows the second
        ' press, so it sets the text again afterwards.
        Label4.Text = ""
        Drawdot = True
        Select Case (e.Button)
            Case MouseButtons.Left
                Label3.Text = "左键按下"
                Label5.BackColor = Color.OrangeRed
                mypen.Color = Color.OrangeRed
            Case MouseButtons.Middle
                Label3.Text = "中键按下"
                Label5.BackColor = Color.DeepSkyBlue
                mypen.Color = Color.DeepSkyBlue
            ' None and Case Else leave the pen and swatch with the colour from the previous event.
            Case MouseButtons.None
                Label3.Text = "none键按下"
            Case MouseButtons.Right
                Label3.Text = "右键按下"
                Label5.BackColor = Color.FromArgb(0, 255, 0)
                mypen.Color = Color.FromArgb(0, 255, 0)
            Case MouseButtons.XButton1
                Label3.Text = "X1键按下"
                Label5.BackColor = Color.HotPink
                mypen.Color = Color.HotPink
            Case MouseButtons.XButton2
                Label3.Text = "X2键按下"
                Label5.BackColor = Color.PapayaWhip
                mypen.Color = Color.PapayaWhip
            Case Else
                Label3.Text = "未知按键按下"

        End Select
        ' Marks the press point even if the pointer never moves.
        mygraphics.DrawEllipse(mypen, e.X, e.Y, 3, 3)
        mygraphics.Dispose()
    End Sub
    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        Dim mygraphics As Graphics = PictureBox1.CreateGraphics()
        Select Case (e.Button)
            Case MouseButtons.Left
                Label3.Text = "左键抬起"
                Label5.BackColor = Color.FromArgb(192, 0, 0)
                mypen.Color = Color.FromArgb(192, 0, 0)
            Case MouseButtons.Middle
                Label3.Text = "中键抬起"
                Label5.BackColor = Color.FromArgb(0, 0, 192)
                mypen.Color = Color.FromArgb(0, 0, 192)
            Case MouseButtons.None
                Label3.Text = "none键抬起"
            Case MouseButtons.Right
                Label3.Text = "右键抬起"
                Label5.BackColor = Color.FromArgb(0, 192, 0)
                mypen.Color = Color.FromArgb(0, 192, 0)
            Case MouseButtons.XButton1
                Label3.Text = "X1键抬起"
                Label5.BackColor = Color.DeepPink
                mypen.Color = Color.DeepPink
            Case MouseButtons.XButton2
                Label3.Text = "X2键抬起"
                Label5.BackColor = Color.PaleGoldenrod
                mypen.Color = Color.PaleGoldenrod
            Case Else
                Label3.Text = "未知按键抬起"
        End Select
        ' Cleared before the final dot so that later moves with no button held draw nothing.
        Drawdot = False
        mygraphics.DrawEllipse(mypen, e.X, e.Y, 3, 3)
        mygraphics.Dispose()
    End Sub
    Private Sub PictureBox1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDoubleClick
        Select Case (e.Button)
            Case MouseButtons.Left
                Label4.Text = "左键双击"
            Case MouseButtons.Middle
                Label4.Text = "中键双击"
            Case MouseButtons.None
                Label4.Text = "none键双击"
            Case MouseButtons.Right
                Label4.Text = "右键双击"
            Case MouseButtons.XButton1
                Label4.Text = "X1键双击"
            Case MouseButtons.XButton2
                Label4.Text = "X2键双击"
            Case Else
                Label4.Text = "未知按键双击"
        End Select
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Disposing releases the image, including the file lock that Image.FromFile in Button3
        ' holds.
        If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose()
        PictureBox1.Image = Nothing
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Any error from Shell, such as the executable not being found, jumps to L0.
        On Error GoTo L0
        Shell("鼠标按键测试工具.exe", AppWinStyle.NormalFocus)
        Exit Sub
L0:
        If MsgBox("旧版文件不存在！是否打开目录？", MsgBoxStyle.YesNo, "找不到文件") = MsgBoxResult.Yes Then
            ' Quotes the startup path so that folders whose names contain spaces still open.
            Shell("explorer """ & Application.StartupPath & """", AppWinStyle.NormalFocus)
        Else
            Exit Sub
        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose()
        PictureBox1.Image = Nothing
        Me.Top = 0
        Me.Height = Screen.PrimaryScreen.WorkingArea.Height
        ' The conversion to Integer rounds: a working-area height of 1040 gives 1040 / 1.4 =
        ' 742.86, so the width becomes 743.
        Me.Width = Me.Height / 1.4
        ' The relative path is resolved against the current working directory, and the file stays
        ' locked until the image is disposed.
        PictureBox1.Image = System.Drawing.Image.FromFile("shopinfo.dll")
        Process.Start("http://shop.example")
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Ignores a failure to open the document, such as a missing file or no associated program.
        On Error Resume Next
        Process.Start("软件使用必读.mht")
    End Sub
End Class
