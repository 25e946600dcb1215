' M8 the section panel of the main window (volumes, programs, modes, resets, echoes) and M10 the
' options FrmOpt1 (load mode) and FrmOpt2 (accompaniment mode, section length).
Imports MU2015

''' <summary>
''' Sharing the App collection makes xUnit run these tests one after another, never in parallel,
''' against the one main window the other test classes also drive.
''' </summary>
<Collection("App")>
Public Class SectionTests
    Private ReadOnly App As AppFixture

    Public Sub New(ByVal app As AppFixture)
        Me.App = app
    End Sub

    ''' <summary>
    ''' This is shorthand for the main window every test drives. The lambdas read it inside
    ''' Ui.Invoke, so its controls are only touched on the UI thread.
    ''' </summary>
    Private Shared ReadOnly Property M As FrmMain
        Get
            Return FrmMain.DefInstance
        End Get
    End Property

    ''' <summary>
    ''' The test sets volumes in two sections and switches back and forth. It checks that each
    ''' section keeps its own slider values and that the sliders write only into that section's
    ''' slot.
    ''' </summary>
    <Fact> Public Sub SectionChoiceShowsItsOwnVolumesAndSlidersStoreForThatSectionOnly()
        PickSection(1)
        Ui.Invoke(Sub()
                      M._CanGatVol_1.Value = 20
                      M._CanGatVol_5.Value = 90
                  End Sub)
        PickSection(2)
        Ui.Invoke(Sub()
                      M._CanGatVol_1.Value = 50 : M._CanGatVol_5.Value = 60
                      ' A part dragged to 0 gets 1 when the mouse is let go.
                      M._CanGatVol_3.Value = 0
                      Raise(M._CanGatVol_3, "MouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                      Assert.Equal(1, M._CanGatVol_3.Value)
                      ' Sections count from 1 but these arrays count from 0. Slider 1 of section 1
                      ' landed in BngVol(0,1) as 20 and of section 2 in BngVol(1,1) as 50. Slider
                      ' 5 went to GlAccVol instead (90 and 60).
                      Assert.Equal(New Short() {20, 50}, {BngVol(0, 1), BngVol(1, 1)})
                      Assert.Equal(New Short() {90, 60}, {GlAccVol(0), GlAccVol(1)})
                  End Sub)
        PickSection(1)
        Ui.Invoke(Sub()
                      Assert.Equal({20, 90}, {M._CanGatVol_1.Value, M._CanGatVol_5.Value})
                      ' Mid from character 5 drops the first four characters of the section's list
                      ' entry, its time signature. For example, " 6/8 Irish Jig" becomes " Irish
                      ' Jig", the name shown on the main window.
                      Assert.Equal(Mid(FrmSections.DefInstance.LstSectStyles.Items(0), 5), M.LblViewStyName.Text)
                  End Sub)
        PickSection(2)
        Ui.Invoke(Sub()
                      Assert.Equal({50, 1, 60}, {M._CanGatVol_1.Value, M._CanGatVol_3.Value, M._CanGatVol_5.Value})
                      Assert.Equal(Mid(FrmSections.DefInstance.LstSectStyles.Items(1), 5), M.LblViewStyName.Text)
                      ' Reset V: this section's parts back to 0 (the style's volume) and accompaniment 80.
                      Click(M.CmdResetV)
                      Assert.Equal({0, 0, 80}, {M._CanGatVol_1.Value, M._CanGatVol_3.Value, M._CanGatVol_5.Value})
                      ' Only section 2 was reset: section 1 still holds 20 and 90 from the first
                      ' step.
                      Assert.Equal(New Short() {0, 80, 20, 90}, {BngVol(1, 1), GlAccVol(1), BngVol(0, 1), GlAccVol(0)})
                  End Sub)
    End Sub

    <Fact> Public Sub ProgramClickOpensTheInstrumentListWhoseOkSetsTheProgram()
        PickSection(1)
        ' Section 1 is reset first so its programs are known to be 0 whatever earlier tests left
        ' in the shared window.
        Ui.Invoke(Sub() Click(M.CmdResetI))
        PickSection(3)
        ChooseProgram(M._LblProgNum_1, "Instrument List:", "034: Bass Electric (finger)", Sub(l) l.CmdOk.PerformClick())
        ' The label drops the leading zeros of the list entry "034". ProgNum(2,1) is section 3
        ' (index 2), part 1.
        Ui.Invoke(Sub() Assert.Equal({"34", "34"}, {M._LblProgNum_1.Text, CStr(ProgNum(2, 1))}))
        ' Part 5 plays on the drum channel: its list holds the drum kits; a double-click is Ok.
        ChooseProgram(M._LblProgNum_4, "Drum Kit Programs:", "025: Electronic Kit", Sub(l) Raise(l.LstInst, "DoubleClick", EventArgs.Empty))
        Ui.Invoke(Sub() Assert.Equal({"25", "25"}, {M._LblProgNum_4.Text, CStr(ProgNum(2, 4))}))
        ' Cancel keeps the program.
        ChooseProgram(M._LblProgNum_1, "Instrument List:", "001: Piano Acoustic Grand", Sub(l) l.CmdCancel.PerformClick())
        PickSection(1)
        ' Section 1 still shows 0 for both parts, so the programs chosen in section 3 stayed in
        ' section 3.
        Ui.Invoke(Sub() Assert.Equal({"0", "0"}, {M._LblProgNum_1.Text, M._LblProgNum_4.Text}))
        PickSection(3)
        Ui.Invoke(Sub()
                      Assert.Equal({"34", "25"}, {M._LblProgNum_1.Text, M._LblProgNum_4.Text})
                      ' Reset I: the style's own programs (0) for this section.
                      Click(M.CmdResetI)
                      Assert.Equal({"0", "0"}, {M._LblProgNum_1.Text, M._LblProgNum_4.Text})
                      Assert.Equal(New Short() {0, 0}, {ProgNum(2, 1), ProgNum(2, 4)})
                  End Sub)
    End Sub

    <Fact> Public Sub ModeClickOpensThePlayModeDialogForParts1To4AndTogglesPart5()
        PickSection(4)
        ' Reset M gives section 4 known modes before the dialog is tested.
        Ui.Invoke(Sub() Click(M.CmdResetM))
        ' The tag's middle number follows the part clicked (2 here, 0 below). Its last number
        ' becomes 1 once the sustained box has been checked and kept, as the later Cancel on part
        ' 0 shows with "0,0,1".
        ChooseMode(M._LblInstM_2, "0,2,0", Sub(o) o.OptMode2.Checked = True)
        ' Mode 0 may be sustained: the part's marker shows.
        ChooseMode(M._LblInstM_0, "0,0,0", Sub(o) o.ChkSustained.Checked = True)
        Ui.Invoke(Sub()
                      Assert.Equal({"2", "0"}, {M._LblInstM_2.Text, M._LblInstM_0.Text})
                      ' Index 3 is section 4. InstS holds the sustained flag as 1 for part 0.
                      Assert.Equal(New Short() {2, 0, 1}, {InstM(3, 2), InstM(3, 0), InstS(3, 0)})
                      Assert.True(M._LineMode_0.Visible)
                      ' Part 5 has no dialog: a click toggles its mode.
                      Click(M._LblInstM_4)
                      Assert.Equal("1", M._LblInstM_4.Text)
                      Click(M._LblInstM_4)
                      Assert.Equal("0", M._LblInstM_4.Text)
                      ' The third click leaves part 5 at mode 1, which is asserted after the
                      ' section switch below: 0 to 1, to 0, to 1.
                      Click(M._LblInstM_4)
                  End Sub)
        ' Cancel must keep both mode 0 and the sustained flag. The marker is still visible after
        ' returning to section 4.
        ChooseMode(M._LblInstM_0, "0,0,1", Sub(o) o.CmdCancel.PerformClick())
        PickSection(5)
        ' The sustained marker follows the shown section: section 5 has no sustained part 0.
        Ui.Invoke(Sub() Assert.False(M._LineMode_0.Visible))
        PickSection(4)
        Ui.Invoke(Sub()
                      Assert.Equal({"0", "2", "1"}, {M._LblInstM_0.Text, M._LblInstM_2.Text, M._LblInstM_4.Text})
                      Assert.True(M._LineMode_0.Visible)
                      ' Reset M: this section's default modes.
                      Click(M.CmdResetM)
                      Assert.Equal({"0", "0", "0"}, {M._LblInstM_0.Text, M._LblInstM_2.Text, M._LblInstM_4.Text})
                      Assert.False(M._LineMode_0.Visible)
                      ' Each value is back at 0 for section 4, index 3, including the sustained
                      ' flag.
                      Assert.Equal(New Short() {0, 0, 0}, {InstM(3, 2), InstS(3, 0), InstM(3, 4)})
                  End Sub)
    End Sub

    ''' <summary>Clicks a mode number, checks what FrmOpt3 was given, sets it and clicks Ok (unless set clicks Cancel).</summary>
    Private Sub ChooseMode(ByVal label As Label, ByVal tag As String, ByVal [set] As Action(Of FrmOpt3))
        OpenActivated(FrmOpt3.DefInstance, Sub() Click(label))
        Ui.Invoke(Sub()
                      Dim o As FrmOpt3 = FrmOpt3.DefInstance
                      Assert.Equal(tag, CStr(o.Tag))
                      [set](o)
                      ' When the set action already closed the dialog with Cancel, Ok is skipped.
                      ' Either way, the dialog must end up hidden.
                      If o.Visible Then o.CmdOk.PerformClick()
                      Assert.False(o.Visible)
                  End Sub)
    End Sub

    <Fact> Public Sub EchoLabelOpensTheVoiceListWhoseEnterOrDoubleClickSetsTheVoiceAndSlidersSetLevels()
        Ui.Invoke(Sub()
                      Click(M._LblEcho_0)
                      Assert.True(M.LstEcho.Visible)
                      ' The list opens on the row before the label's number, so a label reading
                      ' "011" would select row 10.
                      Assert.Equal(CInt(LblEcho(0)) - 1, M.LstEcho.SelectedIndex)
                      ' Row 10 gives the voice "011": the row index plus one, written with three
                      ' digits.
                      M.LstEcho.SelectedIndex = 10
                      ' Character 13 is Enter, which accepts the row just as the double-click
                      ' below does.
                      Raise(M.LstEcho, "KeyPress", New KeyPressEventArgs(ChrW(13)))
                      Click(M._LblEcho_1)
                      M.LstEcho.SelectedIndex = 40
                      Raise(M.LstEcho, "DoubleClick", EventArgs.Empty)
                      Assert.Equal({"011", "041"}, {M._LblEcho_0.Text, M._LblEcho_1.Text})
                      Assert.Equal({"011", "041"}, {LblEcho(0), LblEcho(1)})
                      ' The sliders run upside down: 0 at the top is level 9.
                      M._CanGatEcho_0.Value = 2
                      M._CanGatEcho_1.Value = 9
                      ' Each level is 9 minus the slider value: 2 gives 7 and 9 gives 0.
                      Assert.Equal({"7", "0"}, {M._LblBackLevel_0.Text, M._LblBackLevel_1.Text})
                  End Sub)
    End Sub

    <Fact> Public Sub LoadModeDialogSetsTheLoadModeLabel()
        Dim o As FrmOpt1 = Ui.Get(Function() FrmOpt1.DefInstance)
        OpenActivated(o, Sub() Click(M.CmdOpt2))
        ' The dialog's Tag carries the current load mode index when it opens, so the wait also
        ' proves it was given the setting in force.
        Assert.True(Ui.WaitFor(Function() o.Visible AndAlso CStr(o.Tag) = CStr(LoadModeIdx), 10000), "FrmOpt1 did not open")
        Ui.Invoke(Sub()
                      o.OptSimple.Checked = True
                      o.CmdOk.PerformClick()
                      Assert.Equal("Simple", M.LblMode.Text)
                      ' Simple is load mode index 0.
                      Assert.Equal(0, CInt(LoadModeIdx))
                  End Sub)
        OpenActivated(o, Sub() Click(M.CmdOpt2))
        ' The second opening must show Simple checked, the value of the last Ok.
        Assert.True(Ui.WaitFor(Function() o.Visible AndAlso o.OptSimple.Checked, 10000))
        Ui.Invoke(Sub()
                      o.OptComplex.Checked = True
                      o.CmdCancel.PerformClick()
                      ' Cancel leaves both the label and the load mode as the first Ok set them.
                      Assert.Equal("Simple", M.LblMode.Text)
                  End Sub)
    End Sub

    <Fact> Public Sub AccompanimentDialogSetsTheModeLabelAndTheSectionLength()
        Dim o As FrmOpt2 = Ui.Get(Function() FrmOpt2.DefInstance)
        OpenActivated(o, Sub() Click(M.CmdOpt3))
        ' The combo box opens on the section length in force.
        Assert.True(Ui.WaitFor(Function() o.Visible AndAlso o.CmbSectLen.SelectedIndex = nSectLenIdx, 10000), "FrmOpt2 did not open")
        Ui.Invoke(Sub()
                      o.OptNormal2.Checked = True
                      o.CmbSectLen.SelectedIndex = 3
                      o.CmdOk.PerformClick()
                      Assert.Equal("Normal", M.LblMix.Text)
                      ' Normal is accompaniment mode 2, and the section length is stored as the
                      ' combo index, 3.
                      Assert.Equal({2, 3}, {CInt(AccMode), CInt(nSectLenIdx)})
                  End Sub)
        ' The dialog shows the settings in force next time; 8 measures a section this time.
        OpenActivated(o, Sub() Click(M.CmdOpt3))
        Assert.True(Ui.WaitFor(Function() o.Visible AndAlso o.OptNormal2.Checked AndAlso o.CmbSectLen.SelectedIndex = 3, 10000))
        Ui.Invoke(Sub()
                      o.CmbSectLen.SelectedIndex = 0
                      o.CmdOk.PerformClick()
                  End Sub)
        ' Load In and Proceed (its key dialog answered): the chord list switches style every 8 measures.
        WriteMidi("sect.mid", 4, 4, 120, 0, Quarters(0, Enumerable.Repeat({60, 64, 67, 72}, 20).SelectMany(Function(x) x).ToArray()))
        Assert.Equal("<Load In> command complete.", LoadSong("sect.mid"))
        File.WriteAllText("KeysData.Aco", "001:00;C  Major" & vbCrLf)
        Assert.Equal("<Proceed> command complete.", Proceed(Function(k)
                                                               k.CmdOk.PerformClick()
                                                               Return True
                                                           End Function))
        Dim switches As Integer() = Ui.Get(Function()
                                               Dim g = FrmChord.DefInstance.MSFlexGrid1
                                               ' Row 0 is skipped. TextArray is flat, so row r,
                                               ' column 6 is at r * Cols + 6. A row counts as a
                                               ' switch when that cell is not blank.
                                               Return Enumerable.Range(1, g.Rows - 1).Where(Function(r) Trim(g.get_TextArray(r * g.Cols + 6)) <> "").ToArray()
                                           End Function)
        ' With a switch every 8 rows starting at row 1, the switches fall on 1, 9 and 17. There is
        ' no fourth one at 25 within this song.
        Assert.Equal({1, 9, 17}, switches)
    End Sub

    <Fact> Public Sub SettingsMadeRightAfterStartReachVParaThroughTheFirstProceed()
        ' Before any section is picked: a child process, its own first Proceed.
        Dim output As String = RunScenario("sections", NewWorkFolder())
        Assert.True(output IsNot Nothing, "the scenario did not end")
        ' The line chosen is the first one with exactly 15 commas, which gives 16 fields, f(0) to
        ' f(15).
        Dim f As String() = output.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).First(Function(x) x.Count(Function(c) c = ","c) = 15).Trim().Split(","c)
        ' Program of part 1, volume of part 1, mode of part 5.
        Assert.Equal({"025", "070", "000"}, {f(1), f(6), f(15)})
    End Sub
End Class
