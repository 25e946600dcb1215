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

    <Fact> Public Sub AboutShowsVersionAndSerialAndOkHidesIt()
        ' With no window manager here the About window of the start stays up: the user closes it with Ok.
        Ui.Invoke(Sub() FrmAbout.DefInstance.CmdOk.PerformClick())
        Ui.Invoke(Sub() Click(FrmMain.DefInstance.CmdAbout))
        Ui.Invoke(Sub()
                      Assert.True(FrmAbout.DefInstance.Visible)
                      Assert.Contains("3438", FrmAbout.DefInstance.LblVersion.Text)
                      Assert.Contains("000258", FrmAbout.DefInstance.LblSerial.Text)
                      FrmAbout.DefInstance.CmdOk.PerformClick()
                      Assert.False(FrmAbout.DefInstance.Visible)
                  End Sub)
    End Sub

    <Fact> Public Sub MinimizePictureMinimizes()
        ' Only a window manager minimizes a window: the scenario runs on a display of its own with one.
        Dim dir As String = NewWorkFolder()
        Dim psi As New ProcessStartInfo("xvfb-run", "-a sh -c ""openbox >/dev/null 2>&1 & exec mono '" & Reflection.Assembly.GetExecutingAssembly().Location & "' minimize '" & dir & "'""")
        psi.WorkingDirectory = dir
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        For Each kv In HomeIn(dir) : psi.EnvironmentVariables(kv.Key) = kv.Value : Next
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Dim p As Process = Process.Start(psi)
        Dim output As String = p.StandardOutput.ReadToEnd()
        Assert.True(p.WaitForExit(60000))
        Assert.Contains("minimized", output)
    End Sub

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
