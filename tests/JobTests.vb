' Each job runs through Form1 in a child process (Driver.vb), from the stand-ins' folder and with
' it first on PATH, as the README's start command runs the program.
Public Class JobTests

    Private Shared ReadOnly Here As String = AppDomain.CurrentDomain.BaseDirectory
    ''' <summary>
    ''' Goes four levels up from the test output folder and then into stubs/System32. Children start
    ''' there, and the folder is put first on PATH.
    ''' </summary>
    Private Shared ReadOnly Stubs As String = IO.Path.GetFullPath(IO.Path.Combine(Here, "../../../../stubs/System32"))
    ''' <summary>
    ''' Calls deletes this file before a run and then reads its lines back as the calls that run
    ''' made.
    ''' </summary>
    Private Shared ReadOnly Log As String = IO.Path.Combine(Stubs, "stubs.log")

    Private Shared Function Start(exe As String, args As IEnumerable(Of String)) As Process
        ' Runs the assembly under mono with every argument double-quoted and space-joined, e.g.
        ' {"Run", "print hi"} becomes "<Here>/BPLB.Tests.exe" "Run" "print hi".
        Dim info As New ProcessStartInfo("mono", String.Join(" ", {IO.Path.Combine(Here, exe)}.Concat(args).Select(Function(a) """" & a & """"))) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .WorkingDirectory = Stubs}
        ' The colon separator follows Unix PATH syntax, matching the mono launch.
        info.EnvironmentVariables("PATH") = Stubs & ":" & info.EnvironmentVariables("PATH")
        Return Process.Start(info)
    End Function

    ' Types the lines, clicks the named menu item and returns what the child wrote.
    Private Shared Function Click(item As String, ParamArray lines() As String) As String()
        Using child = Start("BPLB.Tests.exe", {item}.Concat(lines))
            ' Waits at most 30 seconds, then kills the child so a stuck dialog cannot hang the
            ' test run.
            If Not child.WaitForExit(30000) Then child.Kill()
            Assert.Equal(0, child.ExitCode)
            ' Output is split on LF with empty entries dropped, so a child that wrote nothing
            ' yields an empty array.
            Return child.StandardOutput.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
        End Using
    End Function

    ' Runs the lines to their end and returns the stand-ins' calls, waiting for one a line.
    Private Shared Function Calls(ParamArray lines() As String) As String()
        ' Removing the old log means only this run's calls are read back.
        IO.File.Delete(Log)
        ' A message box would add a line before "done", so this also proves no line showed one.
        Assert.Equal({"done"}, Click("Run", lines))
        Dim logged As String() = {}
        ' Polls up to 100 times at 100 ms, about ten seconds. If the log stays short, the partial
        ' list is returned and the caller's equality check fails.
        For i = 1 To 100
            If IO.File.Exists(Log) Then logged = IO.File.ReadAllLines(Log)
            If logged.Length >= lines.Length Then Exit For
            Threading.Thread.Sleep(100)
        Next
        ' Sorting makes expected lists sorted, not run order: shutdown, restart, logoff are
        ' expected as -l, -r, -s.
        Return logged.Select(Function(l) l.TrimEnd()).OrderBy(Function(l) l).ToArray()
    End Function

    <Fact>
    Public Sub StartOpensTheMainWindowAndKeepsRunning()
        Using program = Start("BPLB.exe", {})
            ' False means it is still running after three seconds; the kill keeps it from
            ' outliving the test.
            Assert.False(program.WaitForExit(3000))
            program.Kill()
        End Using
    End Sub

    <Fact>
    Public Sub PrintShowsTheSecondWordTitledByTheThirdAndNothingWhenBare()
        ' The bare "print" adds no box, so exactly two boxes precede "done". Only the second box's
        ' text is checked, not its title.
        Dim out = Click("Run", "print hi there", "print hi", "print")
        Assert.Equal("box there|hi", out(0))
        Assert.EndsWith("|hi", out(1))
        Assert.Equal({"done"}, out.Skip(2))
    End Sub

    <Fact>
    Public Sub HelpShowsTheHelpText()
        Assert.Matches("^box [^|]*\|To shut down computer\..* type wincmd\.$", Click("Run", "help")(0))
    End Sub

    <Fact>
    Public Sub BeepLetsTheNextLineRun()
        Dim out = Click("Run", "beep", "print after")
        Assert.EndsWith("|after", out(0))
        Assert.Equal("done", out(1))
    End Sub

    <Fact>
    Public Sub ExitEndsTheProgramBeforeTheNextLine()
        ' Empty output means the click never returned to write "done".
        Assert.Empty(Click("Run", "exit", "print never"))
    End Sub

    <Fact>
    Public Sub CloseEndsTheProgram()
        Assert.Empty(Click("Close", "print never"))
    End Sub

    <Fact>
    Public Sub BlankLinesAndUnknownWordsRunNothing()
        Dim out = Click("Run", "", "bogus words", "print next")
        ' Exactly one box plus "done", so the blank and unknown lines added nothing.
        Assert.Equal(2, out.Length)
        Assert.EndsWith("|next", out(0))
    End Sub

    <Fact>
    Public Sub ShutdownRestartAndLogoffCallShutdown()
        Assert.Equal({"-l", "-r", "-s"}.Select(Function(s) Stubs & "/shutdown.exe " & s & " -t 0"), Calls("shutdown", "restart", "logoff"))
    End Sub

    <Fact>
    Public Sub LockCallsLockWorkStation()
        Assert.Equal({Stubs & "/rundll32.exe user32.dll,LockWorkStation"}, Calls("lock"))
    End Sub

    <Fact>
    Public Sub HibernateAndDefragHandTheirCommandToCmd()
        Assert.Equal({Stubs & "/cmd.exe /k defrag c: -f", Stubs & "/cmd.exe /k shutdown /h"}, Calls("hibernate", "defrag-c"))
    End Sub

    <Fact>
    Public Sub WincmdStartsTheSystemCmd()
        ' Unlike the other jobs, this expects an absolute system path outside the stubs folder.
        Assert.Equal({"/Windows/System32/cmd.exe"}, Calls("wincmd"))
    End Sub

    <Fact>
    Public Sub SiblingProgramsStartFromTheirRelativePaths()
        Assert.Equal({"/../Browser/Talretro Browser.exe", "/../Notepad/Talretro Tabbed Notepad.exe", "/../Talretro Program Manager.exe"}.Select(Function(p) Stubs & p),
                     Calls("internet", "tabbed-notepad", "program-manager"))
    End Sub

End Class
