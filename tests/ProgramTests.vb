' Runs the built program as its users do: mono APPCtrlInfo.exe ARG on the display in DISPLAY.
Public Class ProgramTests
    Implements IDisposable

    ''' <summary>
    ''' Resolved from the test output directory, four levels up and then into the src Debug build,
    ''' so that build must exist before these tests run.
    ''' </summary>
    Private Shared ReadOnly Exe As String = Path.GetFullPath(Path.Combine(AppContext.BaseDirectory, "../../../../src/bin/Debug/net48/APPCtrlInfo.exe"))
    ''' <summary>
    ''' Each test instance gets its own fresh directory, so log and sound files from one test never
    ''' reach another.
    ''' </summary>
    Private ReadOnly WorkDir As String = Directory.CreateTempSubdirectory().FullName
    Private ReadOnly Started As New List(Of Process)

    ''' <summary>
    ''' The log manager appends to eventlogsmgr.log relative to its working directory, so this path
    ''' only matches when it runs in WorkDir.
    ''' </summary>
    Private ReadOnly LogFile As String = Path.Combine(WorkDir, "eventlogsmgr.log")
    ''' <summary>
    ''' Raw samples land here through the ALSA file device, so a non-empty file means a sound was
    ''' played.
    ''' </summary>
    Private ReadOnly SoundFile As String = Path.Combine(WorkDir, "sound.raw")
    Private ReadOnly AlsaConfig As String = Path.Combine(WorkDir, "asound.conf")

    Public Sub New()
        ' ALSA's default device, for the child only: a file over the null device.
        File.WriteAllText(AlsaConfig, "pcm.!default { type file slave.pcm { type null } file """ & SoundFile & """ format ""raw"" }")
    End Sub

    Private Function Start(ParamArray args As String()) As Process
        Dim info As New ProcessStartInfo("mono") With {.WorkingDirectory = WorkDir}
        info.ArgumentList.Add(Exe)
        For Each arg In args
            info.ArgumentList.Add(arg)
        Next
        ' MONO_IOMAP=all lets Mono resolve paths regardless of case or backslashes.
        info.Environment("MONO_IOMAP") = "all"
        info.Environment("ALSA_CONFIG_PATH") = AlsaConfig
        Dim program = Process.Start(info)
        ' Recorded so Dispose can kill whatever a failed test leaves running.
        Started.Add(program)
        Return program
    End Function

    Private Shared Function Xdotool(ParamArray args As String()) As String
        Dim info As New ProcessStartInfo("xdotool") With {.RedirectStandardOutput = True}
        For Each arg In args
            info.ArgumentList.Add(arg)
        Next
        Using tool = Process.Start(info)
            ' Reading all output before WaitForExit keeps xdotool from blocking on a full pipe.
            ' Trim leaves an empty string when a search finds nothing.
            Dim output = tool.StandardOutput.ReadToEnd()
            tool.WaitForExit()
            Return output.Trim()
        End Using
    End Function

    ' Waits for the notice's window and gives its id.
    Private Shared Function WaitForNotice(program As Process) As String
        ' Polls every 100 ms for up to 60 s, failing at once if the program has already ended.
        Dim watch = Stopwatch.StartNew()
        Do
            Assert.False(program.HasExited, "the program ended")
            Dim window = Xdotool("search", "--onlyvisible", "--name", "^Form1$")
            If window <> "" Then Return window
            Threading.Thread.Sleep(100)
        Loop While watch.Elapsed.TotalSeconds < 60
        Throw New TimeoutException("the notice did not open")
    End Function

    <Fact>
    Public Sub Without_alwstart_it_ends_at_once_and_logs_nothing()
        ' Neither no argument nor one without alwstart may open the notice, so no log file may
        ' appear.
        Assert.True(Start().WaitForExit(10000))
        Assert.True(Start("startPaint").WaitForExit(10000))
        Assert.False(File.Exists(LogFile))
    End Sub

    <Fact>
    Public Sub Notice_opens_logs_the_event_and_plays_the_sound_a_second_later()
        Dim watch = Stopwatch.StartNew()
        Dim program = Start("alwstartPaint")
        WaitForNotice(program)
        Do Until File.Exists(SoundFile) AndAlso New FileInfo(SoundFile).Length > 0
            Assert.True(watch.Elapsed.TotalSeconds < 20, "no sound was played")
            Threading.Thread.Sleep(50)
        Loop
        ' The sound must come no sooner than one second after launch.
        Assert.True(watch.Elapsed.TotalSeconds >= 1)
        Dim line = Assert.Single(File.ReadAllLines(LogFile))
        Assert.EndsWith(" APPCtrlInfo软件控制提示（Paint)", line)
        Assert.False(program.HasExited)
    End Sub

    <Fact>
    Public Sub Escape_closes_the_notice()
        Dim program = Start("alwstartPaint")
        ' --sync waits until the window really has focus, so the Escape key reaches the notice.
        Xdotool("windowfocus", "--sync", WaitForNotice(program))
        Xdotool("key", "Escape")
        Assert.True(program.WaitForExit(10000))
    End Sub

    <Fact>
    Public Sub Clicking_OK_closes_the_notice()
        Dim program = Start("alwstartPaint")
        WaitForNotice(program)
        ' getdisplaygeometry prints "width height". The button centre is (632+44, 104+16) = (676,
        ' 120) in the panel. On 1920 x 1080 that gives x = 1181 \ 2 + 676 = 1266 and y = 918 \ 2 +
        ' 120 = 579.
        Dim screen = Xdotool("getdisplaygeometry").Split(" "c).Select(AddressOf Integer.Parse).ToArray()
        ' 确定 lies at (632, 104), 88 x 33, in the 739 x 162 panel centred on the screen.
        Xdotool("mousemove", CStr((screen(0) - 739) \ 2 + 676), CStr((screen(1) - 162) \ 2 + 120), "click", "1")
        Assert.True(program.WaitForExit(10000))
    End Sub

    <Fact>
    Public Sub Left_alone_it_closes_after_a_minute()
        Dim program = Start("alwstartPaint")
        WaitForNotice(program)
        ' Still open after 50 s but gone within 70 s of the notice.
        Assert.False(program.WaitForExit(50000))
        Assert.True(program.WaitForExit(20000))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each program In Started
            If Not program.HasExited Then program.Kill()
            ' Waiting lets killed processes release their files before the directory is deleted.
            program.WaitForExit()
        Next
        Directory.Delete(WorkDir, True)
    End Sub
End Class
