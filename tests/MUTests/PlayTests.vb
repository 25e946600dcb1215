' M12 Test Out and playback, M9 a part's test notes, M16 Help.
Imports System.Drawing
Imports MU2015

<Collection("App")>
Public Class PlayTests
    ''' <summary>
    ''' Fixture given by the "App" xUnit collection; tests in that collection run one after another,
    ''' so every UI step below can rely on the program's shared state, and this class uses only its
    ''' Dir and MidiLog paths.
    ''' </summary>
    Private ReadOnly App As AppFixture

    Public Sub New(ByVal app As AppFixture)
        Me.App = app
    End Sub

    ''' <summary>The lines the MIDI-out stand-in logged after the first skip of them.</summary>
    Private Function LogLines(Optional ByVal skip As Integer = 0) As String()
        ' No log file yet means nothing was sent, so an empty array is returned instead of a read
        ' failure. Callers take the line count before an action and pass it as skip, so only what
        ' that action produced is compared.
        If Not File.Exists(App.MidiLog) Then Return {}
        Return File.ReadAllLines(App.MidiLog).Skip(skip).ToArray()
    End Function

    Private Shared Function Lit(ByVal c As Control, ByVal rgb As Integer) As Boolean
        ' ToOle packs a colour as &H00BBGGRR, the same packing RGB() gives. So RGB(0, 255, 0) and
        ' 65280 (&HFF00) name the same green.
        Return ColorTranslator.ToOle(c.BackColor) = rgb
    End Function

    <Fact> Public Sub TestOutOpensOutputPlaysFollowingMeasuresAndEnds()
        Dim main As FrmMain = Ui.Get(Function() FrmMain.DefInstance)
        Dim mci = main.MMControl1
        PutStyles("4/4 Swing Jazz", "4/4 Swing Jazz")
        ' Ten measures with a section length of 8 give two sections (measures 1 to 8 and 9 to 10).
        ' That is why two items are expected in LstSections and why measure 9 falls in section
        ' index 1.
        WriteTenMeasureSong("play.mid")
        Assert.Equal("<Load In> command complete.", LoadSong("play.mid"))
        Ui.Do(Sub() main.CmdTestOut.PerformClick())
        Assert.StartsWith("No Output to Test.", Ui.LastMessage())
        SectionLength(8)
        Assert.Equal("<Proceed> command complete.", Proceed())
        Assert.Equal("<Make> command complete.", Make())

        ' Test Out: the output written to the .sti file, opened, its measures checked.
        Ui.Do(Sub() main.CmdTestOut.PerformClick())
        ' The Test Out file is KqName2 in the working folder; its removal is checked at the end.
        Dim sti As String = Path.Combine(App.Dir, KqName2)
        Ui.Invoke(Sub()
                      Assert.Equal("Ready To Play Output.", main.LblInName.Text)
                      ' The file must hold exactly the first MidiBuffSize bytes of MidiBuff, not
                      ' the whole buffer.
                      Assert.Equal(MidiBuff.Take(MidiBuffSize).ToArray(), File.ReadAllBytes(sti))
                      Assert.NotEqual(0, mci.DeviceID)
                      Assert.Equal(10, CInt(ListMsCnt))
                      ' Either 10 or 11 is accepted, but the slider's maximum must match whichever
                      ' TsMeasure holds.
                      Assert.Contains(CInt(TsMeasure), {10, 11})
                      Assert.Equal(CInt(TsMeasure), main._CanGatOut_1.Maximum)
                      Assert.True(main.CmdPlay.Enabled)
                      Assert.Equal(2, main.LstSections.Items.Count)
                  End Sub)

        ' Start measure 8 from the slider, play: slider, chord list, section list and LEDs follow.
        Ui.Invoke(Sub() main._CanGatOut_1.Value = 7)
        ' Slider values are zero-based, so value 7 shows measure "8".
        Assert.Equal("8", Ui.Get(Function() main.LblPlayFrom.Text))
        Ui.Do(Sub() main.CmdPlay.PerformClick())
        Ui.Invoke(Sub()
                      Assert.Equal(526, mci.Mode)
                      ' Positions count 16 per measure in these checks. Measure 8 starts at 7*16 =
                      ' 112, and the upper bound 159 is the last position of measure 10, leaving
                      ' room for playback to move on before the check runs.
                      Assert.InRange(mci.Position, 7 * 16, 10 * 16 - 1)
                      Assert.Equal("8", main.LblHa.Text)
                      Assert.True(main.CmdPause.Enabled AndAlso Not main.CmdPlay.Enabled)
                  End Sub)
        ' LEDs follow the beat while playing, so each is polled for up to 5 s rather than read
        ' once.
        Assert.True(Ui.WaitFor(Function() Lit(main._LblLed_0, RGB(255, 255, 0)), 5000), "beat LED 1")
        Assert.True(Ui.WaitFor(Function() Lit(main._LblLed_2, RGB(0, 255, 0)), 5000), "beat LED 3")
        ' Measure 9 is index 8 in both the slider and the chord list, and index 1 in the section
        ' list (second section).
        Assert.True(Ui.WaitFor(Function() main._CanGatOut_1.Value = 8 AndAlso main.LstHa.SelectedIndex = 8 AndAlso main.LstSections.SelectedIndex = 1, 5000), "measure 9")
        Assert.Equal("play: 2- Swing Jazz", Ui.Get(Function() main.LblInName.Text))
        ' 65280 is RGB(0, 255, 0), the lit colour of the section LED.
        Assert.True(Ui.WaitFor(Function() Lit(main._LblStyLeds_1, 65280), 3000), "section 2 LED")
        ' At the end of the song playback starts again from the first measure.
        Assert.True(Ui.WaitFor(Function() mci.Mode = 526 AndAlso mci.Position < 32 AndAlso main.LstSections.SelectedIndex = 0 AndAlso main._CanGatOut_1.Value = 0, 8000), "no restart")
        ' After the restart the chord label is back to measure "1", matching slider value 0.
        Assert.Equal("1", Ui.Get(Function() main.LblHa.Text))

        ' Pause holds the position; Play goes on from the slider's measure.
        Ui.Do(Sub() main.CmdPause.PerformClick())
        ' Position and slider are read right after Pause. The 300 ms sleep that follows shows that
        ' the position does not advance while paused.
        Dim held As Integer = Ui.Get(Function() mci.Position)
        Dim from As Integer = Ui.Get(Function() main._CanGatOut_1.Value)
        Threading.Thread.Sleep(300)
        Ui.Invoke(Sub()
                      Assert.Equal("Paused", main.LblInName.Text)
                      Assert.Equal(525, mci.Mode)
                      Assert.Equal(held, mci.Position)
                      Assert.True(main.CmdPlay.Enabled AndAlso Not main.CmdPause.Enabled)
                  End Sub)
        Ui.Do(Sub() main.CmdPlay.PerformClick())
        Ui.Invoke(Sub()
                      Assert.Equal(526, mci.Mode)
                      ' Resuming starts at or after the slider's measure, for example slider 9 →
                      ' position at least 144.
                      Assert.True(mci.Position >= from * 16)
                      Assert.Equal(CStr(from + 1), main.LblHa.Text)
                  End Sub)

        ' The Chords window: Stop, then Play from its fourth row (measure 4).
        Ui.Invoke(Sub() main.CmdChords.PerformClick())
        ' The Chords window's Stop and Play act on the same mci device as the main window.
        Dim chords As FrmChord = Ui.Get(Function() FrmChord.DefInstance)
        Ui.Do(Sub() chords.CmdS.PerformClick())
        Assert.Equal(525, Ui.Get(Function() mci.Mode))
        ' Row 0 of the grid is its header, so row 4 is measure 4. The expected position is 3*16 =
        ' 48 up to 96.
        Ui.Invoke(Sub() chords.MSFlexGrid1.Row = 4)
        Ui.Do(Sub() chords.CmdP.PerformClick())
        Ui.Invoke(Sub()
                      Assert.Equal(526, mci.Mode)
                      Assert.InRange(mci.Position, 3 * 16, 6 * 16)
                      Assert.Equal("4", main.LblHa.Text)
                  End Sub)
        Ui.Invoke(Sub() chords.Hide())

        ' Stop goes back to the start; Test/End again closes the device and deletes the .sti.
        Ui.Do(Sub() main.CmdStop.PerformClick())
        Ui.Invoke(Sub()
                      Assert.Equal(525, mci.Mode)
                      Assert.Equal(0, main._CanGatOut_1.Value)
                      ' Playing and Testing are module flags read directly; both must be 0 once
                      ' playback and testing end.
                      Assert.Equal(0, CInt(Playing))
                      Assert.False(main.CmdStop.Enabled)
                  End Sub)
        ' A second Test Out click ends testing: device closed (DeviceID 0), slider disabled, .sti
        ' removed.
        Ui.Do(Sub() main.CmdTestOut.PerformClick())
        Ui.Invoke(Sub()
                      Assert.Equal(0, mci.DeviceID)
                      Assert.False(main._CanGatOut_1.Enabled)
                      Assert.Equal(0, CInt(Testing))
                  End Sub)
        Assert.False(File.Exists(sti))
    End Sub

    <Fact> Public Sub RightButtonOnProgramNumberPlaysTestNotesOnThePartsChannelUntilReleasedOrDone()
        Dim main As FrmMain = Ui.Get(Function() FrmMain.DefInstance)
        Dim label As Label = main._LblProgNum_1
        ' Program 25 for part 2 from the instrument list (left button).
        ChooseProgram(label, "Instrument List:", "025: Guitar Acoustic (nylon)", Sub(l) l.CmdOk.PerformClick())
        Assert.Equal("25", Ui.Get(Function() label.Text))
        Dim vol As Integer = Ui.Get(Function() main._CanGatVol_1.Value)
        ' Right button, one click, at (2, 2), no wheel delta; the same args serve both MouseDown
        ' and MouseUp.
        Dim right As New MouseEventArgs(MouseButtons.Right, 1, 2, 2, 0)

        ' Held: program, pan, sustain, volume and note on, on channel 2 (part 2), then a note every
        ' 200 ms up the scale, then all notes off.
        Dim skip As Integer = LogLines().Length
        Ui.Invoke(Sub() Raise(label, "MouseDown", right))
        ' Each entry is an 8-digit hex packed message. The volume slider's value goes into the
        ' third byte, for example vol 100 → &H7B2 + 100*&H10000 = &H6407B2 → "006407B2".
        Dim expected As New List(Of String) From {"000018C2", "00400AB2", "003C40B2", (&H7B2 + vol * &H10000).ToString("X8"), "00783C92"}
        Dim scale As Integer() = {60, 62, 64, 65, 67, 69, 71, 72}
        ' Seven steps over the eight scale notes. Each step logs the current note with low byte
        ' 82, then the next note with low byte 92, with the note number in the second byte. The
        ' first step gives 60 = &H3C → "00783C82", then 62 = &H3E → "00783E92".
        For i As Integer = 0 To 6
            expected.Add((&H780082 + scale(i) * &H100).ToString("X8"))
            expected.Add((&H780092 + scale(i + 1) * &H100).ToString("X8"))
        Next
        ' The same five closing lines end both a full run and a release.
        expected.AddRange({"00007BB1", "00007BB2", "00007BB3", "00007BB4", "00007BB9"})
        ' Polls for up to 10 s until enough lines arrive; on failure the message prints what was
        ' logged.
        Assert.True(WaitUntil(Function() LogLines(skip).Length >= expected.Count, 10000), String.Join(" ", LogLines(skip)))
        ' TimerMidi switching off marks the end of the sequence, so the exact comparison after it
        ' cannot miss a late line.
        Assert.True(Ui.WaitFor(Function() Not main.TimerMidi.Enabled, 2000))
        Assert.Equal(expected, LogLines(skip))

        ' Released after the first step: all notes off at once, then nothing more.
        skip = LogLines().Length
        Ui.Invoke(Sub() Raise(label, "MouseDown", right))
        ' Seven lines are the five opening messages plus the first step's two.
        Assert.True(WaitUntil(Function() LogLines(skip).Length >= 7, 3000))
        Ui.Invoke(Sub() Raise(label, "MouseUp", right))
        Dim released As Integer = LogLines(skip).Length
        Threading.Thread.Sleep(500)
        ' The last five lines since release must be the closing group.
        Assert.Equal({"00007BB1", "00007BB2", "00007BB3", "00007BB4", "00007BB9"}, LogLines(skip).Skip(released - 5))
        ' After 500 ms, more than two 200 ms steps, the count is unchanged, so no further step ran
        ' after release.
        Assert.Equal(released, LogLines(skip).Length)
    End Sub

    <Fact> Public Sub HelpAsksHtmlHelpForTheExamplePage()
        Dim skip As Integer = LogLines().Length
        Ui.Invoke(Sub() FrmMain.DefInstance.CmdHelp.PerformClick())
        ' The help call is written to the same log as MIDI output, so the whole action must
        ' produce exactly this one line.
        Assert.Equal({"HtmlHelpA 0 MidiUtil.chm Html/MidiUtilEg.htm"}, LogLines(skip))
    End Sub
End Class
