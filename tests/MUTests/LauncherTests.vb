' L1, L2: the launcher run as a process in a fresh working folder, as a user starts it.
Public Class LauncherTests
    ''' <summary>The mono processes started in that folder running MUmain.exe.</summary>
    Private Shared Function MainProcesses(ByVal dir As String) As List(Of Integer)
        Dim res As New List(Of Integer)
        For Each p As String In Directory.GetDirectories("/proc")
            Dim pid As Integer
            If Not Integer.TryParse(Path.GetFileName(p), pid) Then Continue For
            Try
                Dim cmd As String = File.ReadAllText(Path.Combine(p, "cmdline")).Replace(ChrW(0), " ")
                ' The folder holds a file named after itself, seen through the process's cwd link.
                If cmd.Contains("MUmain.exe") AndAlso File.Exists(Path.Combine(p, "cwd", Path.GetFileName(dir) & ".id")) Then res.Add(pid)
            Catch
            End Try
        Next
        Return res
    End Function

    Private Shared Function LastTwoBytes(ByVal file As String) As Byte()
        Dim b As Byte() = IO.File.ReadAllBytes(file)
        Return {b(b.Length - 2), b(b.Length - 1)}
    End Function

    <Fact> Public Sub FirstRunStampsInstallsStylesWaitsForReadMeThenStartsMain_SecondRunStartsAtOnce()
        Dim dir As String = NewWorkFolder(withStyles:=False, stamped:=False)
        File.WriteAllText(Path.Combine(dir, Path.GetFileName(dir) & ".id"), "")
        Dim size As Long = New FileInfo(Path.Combine(dir, "MUmain.exe")).Length
        Dim launcher As Process = StartMono(dir, "MidiUtil.exe", "", HomeIn(dir))
        Try
            ' L1: the Read Me window waits for StReadMe.txt, which Styles.exe /Y writes after the styles.
            Assert.True(WaitUntil(Function() XWindows().ContainsValue("Read Me First"), 30000), "no Read Me window")
            Assert.True(WaitUntil(Function() File.Exists(Path.Combine(dir, "StReadMe.txt")), 30000))
            Assert.NotEmpty(Directory.GetFiles(dir, "??????.sty"))
            Assert.Equal(size + 2, New FileInfo(Path.Combine(dir, "MUmain.exe")).Length)
            Assert.DoesNotContain(CByte(0), LastTwoBytes(Path.Combine(dir, "MUmain.exe")))
            Assert.Empty(MainProcesses(dir))
            ' Closed as a window manager does, once the launcher has seen StReadMe.txt (a 2 s timer).
            Assert.True(WaitUntil(Function()
                                      XClose("Read Me First")
                                      Return launcher.WaitForExit(2500)
                                  End Function, 30000), "launcher did not end")
            Assert.True(WaitUntil(Function() MainProcesses(dir).Count > 0, 10000), "MUmain.exe not started")
            Assert.Matches("(?s)StrTestCnt"".*?>0<", MonoSettings(dir))
            For Each pid As Integer In MainProcesses(dir) : Process.GetProcessById(pid).Kill() : Next
            WaitUntil(Function() MainProcesses(dir).Count = 0, 10000)

            ' L2: stamped now, so MUmain.exe starts at once with no Read Me window.
            Dim second As Process = StartMono(dir, "MidiUtil.exe", "", HomeIn(dir))
            Assert.True(second.WaitForExit(20000), "second launcher run did not end")
            Assert.True(WaitUntil(Function() MainProcesses(dir).Count > 0, 10000), "MUmain.exe not started on the second run")
            Assert.Equal(size + 2, New FileInfo(Path.Combine(dir, "MUmain.exe")).Length)
        Finally
            If Not launcher.HasExited Then launcher.Kill()
            For Each pid As Integer In MainProcesses(dir) : Process.GetProcessById(pid).Kill() : Next
        End Try
    End Sub
End Class
