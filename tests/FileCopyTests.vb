' Each test starts the built FileCopy.exe under Mono on the X display, as the program that updates a file does,
' presses its buttons and answers its message boxes with xdotool, and checks the files, the window and the process.
Public Class FileCopyTests
    Implements IDisposable

    Private Shared ReadOnly Exe As String = Path.GetFullPath(Path.Combine(AppContext.BaseDirectory, "..", "..", "..", "..", "src", "bin", "Debug", "net48", "FileCopy.exe"))
    Private ReadOnly folder As String = Directory.CreateTempSubdirectory("filecopy").FullName
    Private ReadOnly source As String = Path.Combine(folder, "source.txt")
    Private ReadOnly target As String = Path.Combine(folder, "target.txt")
    Private program As Process

    Private Shared Function Xdotool(args As String) As String
        Using p = Process.Start(New ProcessStartInfo("xdotool", args) With {.RedirectStandardOutput = True})
            Dim output = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return output
        End Using
    End Function

    ' The visible windows by name to id: the main window, its buttons, a message box.
    Private Shared Function Windows() As Dictionary(Of String, String)
        Dim found As New Dictionary(Of String, String)
        For Each id In Xdotool("search --onlyvisible --name .").Split(ControlChars.Lf, StringSplitOptions.RemoveEmptyEntries)
            found(Xdotool("getwindowname " & id).Trim()) = id
        Next
        Return found
    End Function

    Private Shared Sub WaitFor(condition As Func(Of Boolean))
        Dim time = Stopwatch.StartNew()
        Do Until condition()
            Assert.True(time.Elapsed.TotalSeconds < 30, "timed out")
            Threading.Thread.Sleep(200)
        Loop
    End Sub

    ' Starts the program with the first given number of SOURCE and TARGET and waits until its window shows its title and both buttons.
    Private Sub Start(Optional arguments As Integer = 2)
        program = Process.Start("mono", String.Join(" ", {Exe, source, target}.Take(arguments + 1).Select(Function(a) $"""{a}""")))
        WaitFor(Function()
                    Dim shown = Windows()
                    Return shown.ContainsKey("プログラム更新") AndAlso shown.ContainsKey("開始") AndAlso shown.ContainsKey("中止")
                End Function)
    End Sub

    Private Shared Sub Click(button As String)
        Xdotool($"mousemove --window {Windows()(button)} 10 10 click 1")
    End Sub

    ' Waits for the next message box, named after the program, and presses its OK.
    Private Shared Sub PressOk()
        Dim box As String = Nothing
        WaitFor(Function() Windows().TryGetValue("FileCopy", box))
        Xdotool("key Return")
        WaitFor(Function() Not Windows().ContainsValue(box))
    End Sub

    <Fact>
    Public Sub StartCopiesSourceOverTargetThenCloses()
        File.WriteAllText(source, "new")
        File.WriteAllText(target, "old")
        Start()
        Click("開始")
        PressOk()
        Assert.True(program.WaitForExit(30000))
        Assert.Equal("new", File.ReadAllText(target))
    End Sub

    ' Shows SOURCE and TARGET as far as they were given, then the error.
    <Theory>
    <InlineData(2)>
    <InlineData(1)>
    <InlineData(0)>
    Public Sub StartWithMissingSourceShowsBoxesAndStaysOpen(arguments As Integer)
        File.WriteAllText(target, "old")
        Start(arguments)
        Click("開始")
        For box = 0 To arguments
            PressOk()
        Next
        Assert.False(program.WaitForExit(2000))
        Dim shown = Windows()
        Assert.False(shown.ContainsKey("FileCopy"))
        Assert.True(shown.ContainsKey("開始"))
        Assert.Equal("old", File.ReadAllText(target))
    End Sub

    <Fact>
    Public Sub CancelClosesWithoutCopying()
        File.WriteAllText(source, "new")
        File.WriteAllText(target, "old")
        Start()
        Click("中止")
        Assert.True(program.WaitForExit(30000))
        Assert.Equal("old", File.ReadAllText(target))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If program IsNot Nothing AndAlso Not program.HasExited Then program.Kill()
        Directory.Delete(folder, True)
    End Sub
End Class
