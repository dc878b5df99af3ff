''' <summary>
''' Terminate and File > Exit end the process they run in, so Starter runs the window in a
''' process of its own, inside a fresh PID namespace where Terminate sees only what was started
''' there. The namespace's first process, a shell, outlives the program and lists what survived.
''' </summary>
Public Class EndingTests
    Inherits InOwnFolder

    Private Shared Function RunStarted(ByVal Beside As String, ByVal Press As String) As String
        Dim Program As String = GetType(ProcessKiller).Assembly.Location
        File.Copy(GetType(Starter).Assembly.Location, Path.GetFileName(Program))
        Dim Shell As New ProcessStartInfo("unshare", "--pid --fork --mount-proc --kill-child sh -c '" & Beside & " mono """ & Path.GetFileName(Program) & """ """ & Program & """ " & Press & "; echo exit $?; cat /proc/[0-9]*/comm'")
        Shell.UseShellExecute = False
        Shell.RedirectStandardOutput = True
        Using Run As Process = Process.Start(Shell)
            Dim Output As Task(Of String) = Run.StandardOutput.ReadToEndAsync()
            If Not Run.WaitForExit(60000) Then Run.Kill()
            Return Output.Result
        End Using
    End Function

    <Fact>
    Public Sub TerminateKillsWhatIsNotProtectedAndEndsTheProgram()
        File.WriteAllText("killer.ini", "<PROTECT>tail</PROTECT>")
        Dim Survivors() As String = RunStarted("sleep 300 & tail -f /dev/null &", "Terminate").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
        Assert.Contains("exit 0", Survivors)
        Assert.Contains("tail", Survivors)
        Assert.DoesNotContain("sleep", Survivors)
    End Sub

    <Fact>
    Public Sub ExitEndsTheProgram()
        Assert.Contains("exit 0", RunStarted("", "Exit"))
    End Sub
End Class
