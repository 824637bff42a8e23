' The jobs that end the process: the built program runs as its own process in a folder of its
' own, on the display the tests run on, and xdotool works it as a user would.
<TestFixture>
Public Class ProgramTests
    Private folder As String
    Private program As Process

    <SetUp>
    Public Sub StartProgram()
        folder = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(folder)
        IO.File.WriteAllText(IO.Path.Combine(folder, "update.bin"), "750" & vbLf)
        IO.File.WriteAllText(IO.Path.Combine(folder, "top.bin"), "1" & vbLf)
        Dim info As New ProcessStartInfo("mono", """" & IO.Path.Combine(TestContext.CurrentContext.TestDirectory, "DriveDataRate.exe") & """")
        info.WorkingDirectory = folder
        info.UseShellExecute = False
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        program = Process.Start(info)
    End Sub

    <TearDown>
    Public Sub StopProgram()
        If Not program.HasExited Then program.Kill()
        program.WaitForExit()
        IO.Directory.Delete(folder, True)
    End Sub

    Private Shared Function Xdotool(ByVal arguments As String) As String
        Dim info As New ProcessStartInfo("xdotool", arguments)
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        Using run As Process = Process.Start(info)
            Dim output As String = run.StandardOutput.ReadToEnd()
            run.WaitForExit()
            Return output.Trim()
        End Using
    End Function

    ' The main window's id, once it shows; Nothing after thirty seconds.
    Private Shared Function MainWindow() As String
        For tries As Integer = 1 To 150
            Dim found As String = Xdotool("search --onlyvisible --name ""^Drive Data Rate$""")
            If found <> "" Then Return found.Split(CChar(vbLf))(0)
            Threading.Thread.Sleep(200)
        Next
        Return Nothing
    End Function

    <Test>
    Public Sub StartOpensTheMainWindow()
        Assert.That(MainWindow(), [Is].Not.Null)
        Assert.That(program.HasExited, [Is].False)
    End Sub

    <Test>
    Public Sub FileCloseSavesSettingsAndEnds()
        Dim window As String = MainWindow()
        Assert.That(window, [Is].Not.Null)
        IO.File.Delete(IO.Path.Combine(folder, "update.bin"))
        IO.File.Delete(IO.Path.Combine(folder, "top.bin"))
        ' File, then its Close item, again while a click comes before the window is ready.
        For tries As Integer = 1 To 10
            Xdotool("mousemove --window " & window & " 29 15 click 1")
            Threading.Thread.Sleep(1000)
            Xdotool("mousemove --window " & window & " 44 40 click 1")
            If program.WaitForExit(3000) Then Exit For
        Next
        Assert.That(program.HasExited, [Is].True)
        Assert.That(IO.File.ReadAllLines(IO.Path.Combine(folder, "update.bin"))(0), [Is].EqualTo("750"))
        Assert.That(IO.File.ReadAllLines(IO.Path.Combine(folder, "top.bin")), [Is].EqualTo({"1"}))
    End Sub
End Class
