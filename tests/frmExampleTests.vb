' The form's jobs run on an X display and share it, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Checks frmExample against an images folder built per test, whose location reaches the code
''' through the ACTIVEMIL_IMAGES_PATH environment variable. The first test runs the built program as
''' a separate Mono process and drives its window with xdotool; the other two build the form in this
''' process, read pixels from its Display control, or catch the message box that a failed load
''' raises. The variable is process-wide state and each in-process test sets it before creating the
''' form, which is one more reason the tests run one at a time.
''' </summary>
Public Class frmExampleTests

    Private Shared ReadOnly Rest As Color = Color.FromArgb(200, 60, 220)
    Private Shared ReadOnly Corner As Color = Color.FromArgb(30, 160, 90)

    'A new images folder, holding a 300 by 260 Bird.mim whose 100 by 100 top-left corner is
    'Corner and the rest Rest, or nothing.
    Private Shared Function ImagesFolder(ByVal WithImage As Boolean) As String
        ' The random name gives each call a fresh, empty folder, so a test never sees another
        ' test's files.
        Dim Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Folder)
        If WithImage Then
            Using Picture As New Bitmap(300, 260), Painter As Graphics = Graphics.FromImage(Picture), Brush As New SolidBrush(Corner)
                Painter.Clear(Rest)
                Painter.FillRectangle(Brush, 0, 0, 100, 100)
                ' The file is PNG data under a .mim name, which Load reads because it goes by
                ' content, not extension.
                Picture.Save(Path.Combine(Folder, "Bird.mim"), ImageFormat.Png)
            End Using
        End If
        Return Folder
    End Function

    Private Shared Function XDoTool(ByVal Arguments As String) As String
        ' Standard output is read to its end before WaitForExit, because waiting first could block
        ' once the pipe's buffer fills.
        Using Tool As Process = Process.Start(New ProcessStartInfo("xdotool", Arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim Output As String = Tool.StandardOutput.ReadToEnd()
            Tool.WaitForExit()
            Return Output.Trim()
        End Using
    End Function

    <Fact>
    Public Sub StartShowsTheDialogAndEnterEndsTheProgram()
        Dim Start As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "MDigAutoFocus.exe") & """") With {.UseShellExecute = False}
        Start.EnvironmentVariables("ACTIVEMIL_IMAGES_PATH") = ImagesFolder(True)
        ' xdotool prints one window id per line; the anchored pattern matches only windows whose
        ' title is exactly MDigAutoFocus.
        Dim Visible = Function() XDoTool("search --onlyvisible --name ^MDigAutoFocus$").Split(New Char() {ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
        'The windows of this process's own forms, which share the title.
        Dim Others As String() = Visible()
        Using Program As Process = Process.Start(Start)
            Try
                Dim Window As String = Nothing
                Dim Waited As Stopwatch = Stopwatch.StartNew()
                ' Polls every 200 ms for up to 30 seconds until a matching window appears that was
                ' not already open.
                Do While Window Is Nothing AndAlso Waited.Elapsed < TimeSpan.FromSeconds(30)
                    Threading.Thread.Sleep(200)
                    Window = Visible().Except(Others).FirstOrDefault()
                Loop
                Assert.NotNull(Window)
                XDoTool("key --window " & Window & " Return")
                Assert.True(Program.WaitForExit(30000), "the program did not end on Enter")
                Assert.Equal(0, Program.ExitCode)
            Finally
                ' Kills the program if an assertion failed before it exited, so it cannot outlive
                ' the test.
                If Not Program.HasExited Then Program.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub LoadShowsTheBlueBandInGreyThenTheCornerInColour()
        Environment.SetEnvironmentVariable("ACTIVEMIL_IMAGES_PATH", ImagesFolder(True))
        Using Example As New frmExample()
            Example.StartPosition = FormStartPosition.Manual
            Example.Location = New Point(100, 100)
            Example.Show()
            Dim Display As Control = Example.Controls("Display")
            Using Shown As New Bitmap(Display.Width, Display.Height)
                Display.DrawToBitmap(Shown, New Rectangle(Point.Empty, Display.Size))
                Dim Grey = Function(Source As Color) Color.FromArgb(Source.B, Source.B, Source.B).ToArgb()
                Assert.Equal(Grey(Corner), Shown.GetPixel(20, 20).ToArgb())
                ' The pixels at (255, 239), (256, 100) and (100, 240) expect the grey copy to fill
                ' exactly a 256 by 240 area of the 300 by 260 file.
                Assert.Equal(Grey(Rest), Shown.GetPixel(255, 239).ToArgb())
                Assert.NotEqual(Grey(Rest), Shown.GetPixel(256, 100).ToArgb())
                Assert.NotEqual(Grey(Rest), Shown.GetPixel(100, 240).ToArgb())
                ' The checks at (50, 50), (149, 149) and (150, 150) expect the 100 by 100 corner
                ' in colour at offset (50, 50), covering 50 to 149.
                Assert.Equal(Corner.ToArgb(), Shown.GetPixel(50, 50).ToArgb())
                Assert.Equal(Corner.ToArgb(), Shown.GetPixel(149, 149).ToArgb())
                Assert.Equal(Grey(Rest), Shown.GetPixel(150, 150).ToArgb())
            End Using
            Assert.Equal(Point.Empty, Example.Location)
        End Using
    End Sub

    <Fact>
    Public Sub LoadErrorShowsTheMessageAndLeavesTheForm()
        Dim Folder As String = ImagesFolder(False)
        Environment.SetEnvironmentVariable("ACTIVEMIL_IMAGES_PATH", Folder)
        Dim Title As String = Nothing
        Dim Message As String = Nothing
        Using Example As New frmExample(), Closer As New Timer With {.Interval = 200}
            AddHandler Closer.Tick,
                Sub()
                    ' The message box is found as any open form that is not frmExample; until it
                    ' shows, the tick does nothing.
                    Dim Box As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(Open) Not TypeOf Open Is frmExample)
                    If Box Is Nothing Then Return
                    Closer.Stop()
                    Title = Box.Text
                    'Mono's message box holds its text in a private field.
                    Message = CStr(Box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Box))
                    Box.Close()
                End Sub
            Closer.Start()
            Example.StartPosition = FormStartPosition.Manual
            Example.Location = New Point(100, 100)
            Example.Show()
            ' Loading the missing file directly yields the same exception that the form meets,
            ' giving the expected title and text.
            Dim Expected As Exception = Record.Exception(Sub() Call New AxMatrox.ActiveMIL.AxMImage().Load(Path.Combine(Folder, "Bird.mim"), True))
            Assert.Equal(Expected.Source, Title)
            Assert.Equal(Expected.Message & vbCrLf & vbCrLf & "Click <Next> or press <Enter> to end. ", Message)
            Assert.Equal(0, Example.Controls("cmdNext").Tag)
            Assert.Equal(New Point(100, 100), Example.Location)
        End Using
    End Sub

End Class
