' M1 start, M17 About, M19 Exit and Minimize.
Imports MU2015

<Collection("App")>
Public Class StartTests
    Private ReadOnly App As AppFixture

    Public Sub New(ByVal app As AppFixture)
        Me.App = app
    End Sub

    <Fact> Public Sub StartShowsMainWindowWithInstalledStylesOnFiveSections()
        Dim styles As Integer = Directory.GetFiles(App.Dir, "??????.sty").Length
        Assert.True(styles > 0)
        Assert.Equal(styles, Ui.Get(Function() FrmSections.DefInstance.LstStyIdx.Items.Count))
        Ui.Invoke(Sub()
                      Assert.True(FrmMain.DefInstance.Visible)
                      Assert.Equal("Midi Utility X6Light", FrmMain.DefInstance.Text)
                      ' All five sections start on one style.
                      Assert.False(String.IsNullOrEmpty(Sect1StySele))
                      Assert.Equal({Sect1StySele, Sect1StySele, Sect1StySele, Sect1StySele}, {Sect2StySele, Sect3StySele, Sect4StySele, Sect5StySele})
                  End Sub)
    End Sub

    <Fact> Public Sub UnstampedMainProgramEnds()
        Dim dir As String = NewWorkFolder(withStyles:=True, stamped:=False)
        Dim p As Process = StartMono(dir, "MUmain.exe", "")
        Assert.True(p.WaitForExit(30000), "MUmain.exe without its serial kept running")
    End Sub

    <Fact> Public Sub AboutRightAfterStartShowsTheAboutWindowInFrontAndOkHidesIt()
        ' Under Mono the loading window of the start stays up behind the main window. Only a window
        ' manager activates a window: the scenario runs on a display of its own with one.
        Dim about As String = "active: Version 3438, Serial No: 000258, Ok hides it True"
        Assert.Equal({about, about}, RunWithWindowManager("about").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Select(Function(x) x.Trim()).Where(Function(x) x.StartsWith("active")))
    End Sub

    <Fact> Public Sub MinimizePictureMinimizes()
        Assert.Contains("minimized", RunWithWindowManager("minimize"))
    End Sub

    ''' <summary>Runs a scenario of Program.vb on a display of its own with a window manager (openbox),
    ''' which only can minimize or activate a window; its standard output.</summary>
    Private Function RunWithWindowManager(ByVal scenario As String) As String
        Dim dir As String = NewWorkFolder()
        Dim psi As New ProcessStartInfo("xvfb-run", "-a sh -c ""openbox >/dev/null 2>&1 & exec mono '" & Reflection.Assembly.GetExecutingAssembly().Location & "' " & scenario & " '" & dir & "'""")
        psi.WorkingDirectory = dir
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        For Each kv In HomeIn(dir) : psi.EnvironmentVariables(kv.Key) = kv.Value : Next
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Dim p As Process = Process.Start(psi)
        Dim output As String = p.StandardOutput.ReadToEnd()
        Assert.True(p.WaitForExit(60000))
        Return output
    End Function

    <Fact> Public Sub ExitPictureSavesSettingsDeletesTempFilesAndEnds()
        Dim dir As String = NewWorkFolder()
        Dim temps As String() = {"Notes.aco", "Error1.msg", "InPut.bin", "vPara.dat", "x.sti"}
        For Each f As String In temps : File.WriteAllText(Path.Combine(dir, f), "x") : Next
        Dim output As String = RunScenario("exit", dir, 60000)
        Assert.True(output IsNot Nothing, "the program did not end")
        Assert.Equal("started", output.Trim())
        For Each f As String In temps : Assert.False(File.Exists(Path.Combine(dir, f)), f) : Next
        Assert.Matches("(?s)StFName"".*?\d{6}\.sty", MonoSettings(dir))
    End Sub
End Class
