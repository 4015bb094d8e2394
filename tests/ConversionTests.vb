' Runs the built program under Mono, as the README starts it, and drives it with xdotool as a
' user would. All tests sit in this one class, so xunit runs them one after another on the
' one display.
Public Class ConversionTests
    Implements IDisposable

    ''' <summary>
    ''' xunit builds a new instance for each test, so every test gets its own empty random folder
    ''' under the temp directory.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private program As Process

    Public Sub New()
        Directory.CreateDirectory(folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Kills a still-running instance so the next test's window search cannot find this
        ' instance's windows on the shared display.
        If program IsNot Nothing AndAlso Not program.HasExited Then program.Kill()
        ' The delete is recursive, so it also removes the pic.bin directory that one test creates.
        Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub Writes_one_word_per_pixel_beside_the_image()
        Dim image = MakeImage("pic", 198, 224)
        OpenAndAnswer(image)
        Dim data = File.ReadAllBytes(Path.Combine(folder, "pic.bin"))
        Assert.Equal(88706, data.Length)
        Assert.Equal(New Byte() {&HE, &HEE, &H2, &H6C}, data.Take(4).ToArray())
        ' Skip(88702) keeps only the last four bytes of the file.
        Assert.Equal(New Byte() {0, 0, 0, 0}, data.Skip(88702).ToArray())
    End Sub

    <Fact>
    Public Sub Refuses_an_image_of_another_size()
        OpenAndAnswer(MakeImage("small", 100, 100))
        Assert.False(File.Exists(Path.Combine(folder, "small.bin")))
        Assert.False(program.HasExited)
    End Sub

    <Fact>
    Public Sub Shows_a_message_when_the_bin_cannot_be_written()
        ' A directory named pic.bin blocks the file from being written, so the failure path runs.
        Directory.CreateDirectory(Path.Combine(folder, "pic.bin"))
        OpenAndAnswer(MakeImage("pic", 198, 224))
        ' A process still running shows the failure was answered with a message rather than a
        ' crash.
        Assert.False(program.HasExited)
    End Sub

    ' An image of rgb(200,100,50) with a white pixel first and a black one last.
    Private Function MakeImage(ByVal name As String, ByVal width As Integer, ByVal height As Integer) As String
        Dim file = Path.Combine(folder, name & ".png")
        Using picture As New Bitmap(width, height)
            Using paint = Graphics.FromImage(picture)
                paint.Clear(Color.FromArgb(200, 100, 50))
            End Using
            picture.SetPixel(0, 0, Color.White)
            picture.SetPixel(width - 1, height - 1, Color.Black)
            picture.Save(file, Imaging.ImageFormat.Png)
        End Using
        Return file
    End Function

    ' Clicks 'Abrir Imagem', picks the image in the Open dialog and answers the message box.
    Private Sub OpenAndAnswer(ByVal image As String)
        ' Quotes keep a base directory with spaces as one argument to mono.
        Dim start As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "conversorbitmap9bitsBRG.exe") & """") With {.UseShellExecute = False}
        ' Lets Mono match file paths without regard to case.
        start.EnvironmentVariables("MONO_IOMAP") = "all"
        program = Process.Start(start)
        ' The click offset is relative to the window found, so moving the button breaks the test.
        Xdotool("mousemove --window " & WaitForWindow("Bitmap_DMA_Encoder") & " 60 22 click 1")
        WaitForWindow("Open")
        Xdotool("type --delay 20 """ & image & """")
        Xdotool("key Return")
        WaitForWindow("conversorbitmap9bitsBRG")
        Xdotool("key Return")
        ' Gives the program time to finish writing before the caller asserts on the file.
        Threading.Thread.Sleep(1000)
    End Sub

    Private Function WaitForWindow(ByVal title As String) As String
        ' Sixty tries at 500 ms give about 30 seconds before the timeout.
        For attempt = 1 To 60
            ' Anchoring the pattern with ^ and $ matches the exact title only.
            Dim found = Xdotool("search --onlyvisible --name ""^" & title & "$""")
            If found <> "" Then Return found.Split(ControlChars.Lf)(0)
            Threading.Thread.Sleep(500)
        Next
        Throw New TimeoutException("no window '" & title & "'")
    End Function

    Private Shared Function Xdotool(ByVal arguments As String) As String
        Dim start As New ProcessStartInfo("xdotool", arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using run = Process.Start(start)
            ' Reading output before WaitForExit avoids a hang on a full pipe. Trim makes no match
            ' come back as an empty string.
            Dim output = run.StandardOutput.ReadToEnd().Trim()
            run.WaitForExit()
            Return output
        End Using
    End Function
End Class
