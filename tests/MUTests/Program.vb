' Entry point of the test assembly when run as "mono MUTests.exe <scenario> <folder>": the
' program's paths that end the process (End) run here, in a child process, and print what they
' reached on standard output for the test that started them.
Imports MU2015

Public Module Program
    Public Function Main(ByVal args As String()) As Integer
        Directory.SetCurrentDirectory(args(1))
        ' M18: a pass computed from the stored serial by FrmMain.TinhAc turns no licence on.
        If args(0) = "trial" Then SaveSetting("MuX6V10Light 3438", "RegPassStr", "StrPassStr", Format(Ui.Get(Function() FrmMain.DefInstance.TinhAc(GetSetting("MuX6V10Light 3438", "RegStrSerial", "StrSerial", "0123456789"))), "0000000000"))
        ShowMain()
        Say("started")
        Select Case args(0)
            Case "exit"
                Ui.Post(Sub() Click(FrmMain.DefInstance._PictExit_0))
            Case "minimize"
                Ui.Invoke(Sub() Click(FrmMain.DefInstance._PictMini_0))
                If Ui.WaitFor(Function() FrmMain.DefInstance.WindowState = FormWindowState.Minimized, 10000) Then Say("minimized")
                Return 0
            Case "about"
                ' M17 straight after start, twice: About on the active main window, then Ok. A user's
                ' click comes a moment after the window manager has given the main window the focus.
                For i As Integer = 1 To 2
                    Ui.WaitFor(Function() Form.ActiveForm Is FrmMain.DefInstance, 10000)
                    Threading.Thread.Sleep(1000)
                    Ui.Invoke(Sub() Click(FrmMain.DefInstance.CmdAbout))
                    If Ui.WaitFor(Function() Form.ActiveForm Is FrmAbout.DefInstance, 10000) Then
                        Dim about As String = Ui.Get(Function() FrmAbout.DefInstance.LblVersion.Text & ", " & FrmAbout.DefInstance.LblSerial.Text)
                        Ui.Invoke(Sub() FrmAbout.DefInstance.CmdOk.PerformClick())
                        Say("active: " & about & ", Ok hides it " & Ui.Get(Function() Not FrmAbout.DefInstance.Visible))
                    End If
                Next
                Environment.Exit(0)
            Case "sections"
                ' M8 right after start: section 1's program 25, volume 70 and part 5's mode toggled, then
                ' Load In, Proceed and Make; vPara.dat's line of section 1.
                Dim m As FrmMain = Ui.Get(Function() FrmMain.DefInstance)
                ChooseProgram(m._LblProgNum_0, "Instrument List:", "025: Guitar Acoustic (nylon)", Sub(l) l.CmdOk.PerformClick())
                Ui.Invoke(Sub()
                              m._CanGatVol_0.Value = 70
                              Click(m._LblInstM_4)
                          End Sub)
                WriteChordSong("sections.mid")
                LoadSong("sections.mid")
                Proceed()
                Make()
                Say(File.ReadAllLines("vPara.dat")(0))
                Environment.Exit(0)
            Case "trial"
                ' M18: the computed pass refused, 30 trial runs used; Proceed makes it 31, then Make's trial dialog is closed.
                SaveSetting(MyAppStr, "RegMakeCnt", "Cnt", "30")
                WriteChordSong("trial.mid")
                LoadSong("trial.mid")
                Proceed()
                Ui.Invoke(Sub() FrmMain.DefInstance.CmdChords.PerformClick())
                Say("licence " & LicenOk & ", count " & TrialCount() & ", chord list shown " & Ui.Get(Function() FrmMain.DefInstance.LstHa.Visible) & ", Chords window shown " & Ui.Get(Function() FrmChord.DefInstance.Visible))
                Ui.Post(Sub() FrmMain.DefInstance.CmdMake.PerformClick())
                If Ui.WaitFor(Function() FrmConnect.DefInstance.Visible) Then Say("trial dialog shown")
                If WaitUntil(Function() XClose("Trial"), 10000) Then Say("closed")
        End Select
        Threading.Thread.Sleep(60000)
        Say("still running")
        Return 1
    End Function

    Public Sub Say(ByVal text As String)
        Console.WriteLine(text)
        Console.Out.Flush()
    End Sub
End Module
