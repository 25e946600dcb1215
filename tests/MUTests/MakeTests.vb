' M11 3.Make: the trial dialog, Compose.exe, the decoded output, the style switch list and part
' labels; Make's refusals. M18: the trial dialog closed without Continue ends the program, and past
' 30 trial runs the chord list hides (a child process).
Imports MU2015

''' <summary>
''' This shares the "App" collection fixture with the other form tests.
''' </summary>
<Collection("App")>
Public Class MakeTests
    Private ReadOnly App As AppFixture

    Public Sub New(ByVal app As AppFixture)
        Me.App = app
    End Sub

    ''' <summary>The tracks of a standard MIDI file, each a list of {tick, status, data1, data2}
    ''' (meta events: {tick, &HFF, type, 0}).</summary>
    Private Shared Function ReadTracks(ByVal b As Byte(), ByRef division As Integer) As List(Of List(Of Integer()))
        Assert.Equal("MThd", Text.Encoding.ASCII.GetString(b, 0, 4))
        ' The division (ticks per quarter) is big-endian at bytes 12–13, and the track count at
        ' bytes 10–11. For example, bytes 01 E0 give 480.
        division = b(12) * 256 + b(13)
        Dim res As New List(Of List(Of Integer()))
        Dim p As Integer = 14
        For t As Integer = 1 To b(10) * 256 + b(11)
            Assert.Equal("MTrk", Text.Encoding.ASCII.GetString(b, p, 4))
            ' Each track chunk is "MTrk" plus a 4-byte big-endian length, so the last event byte
            ' ends p + 8 + length bytes on.
            Dim q As Integer = p + 8, last As Integer = p + 8 + ((CInt(b(p + 4)) << 24) Or (CInt(b(p + 5)) << 16) Or (CInt(b(p + 6)) << 8) Or b(p + 7))
            Dim tick As Integer = 0, st As Integer = 0
            Dim evs As New List(Of Integer())
            Dim varLen = Function() As Integer
                             Dim v As Integer = 0
                             ' Variable-length values give 7 bits per byte while the top bit is
                             ' set. For example, bytes 81 00 give 1 * 128 + 0 = 128.
                             Do : v = (v << 7) Or (b(q) And 127) : q += 1 : Loop While (b(q - 1) And 128) <> 0
                             Return v
                         End Function
            While q < last
                Dim d As Integer = varLen()
                tick += d
                ' A data byte below &H80 here is running status: the previous status is reused and
                ' no byte is consumed.
                If b(q) >= &H80 Then st = b(q) : q += 1
                ' For a meta event, the type byte and length are read and the data is skipped.
                ' Only the type is kept, in slot 2.
                If st = &HFF Then
                    Dim typ As Integer = b(q) : q += 1
                    Dim l As Integer = varLen()
                    q += l : evs.Add({tick, st, typ, 0})
                ElseIf st >= &HF0 Then
                    Dim l As Integer = varLen()
                    q += l
                Else
                    ' Program change (&HC0) and channel pressure (&HD0) carry one data byte; the
                    ' others carry two. For example, &HC3 And &HE0 = &HC0 gives one byte, while
                    ' &H93 gives &H80 and two bytes.
                    Dim two As Boolean = (st And &HE0) <> &HC0
                    evs.Add({tick, st, b(q), If(two, b(q + 1), 0)})
                    q += If(two, 2, 1)
                End If
            End While
            res.Add(evs)
            ' The next chunk starts where this one ends, whatever bytes the event loop stopped on.
            p = last
        Next
        Return res
    End Function

    <Fact> Public Sub MakeComposesTheChordsWithTheSectionStylesAfterContinueTrial()
        WriteChordSong("make.mid")
        Assert.Equal("<Load In> command complete.", LoadSong("make.mid"))
        Assert.Equal("<Proceed> command complete.", Proceed())
        PutStyles("4/4 Pop Beat")
        Ui.Invoke(Sub() FrmMain.DefInstance.OptSty1.Checked = True)
        ' The trial count before Make; the dialog must show it, and the run must add one.
        Dim count As Integer = TrialCount()
        Dim trialText As String = Nothing
        Assert.Equal("<Make> command complete.", Make(Function(c)
                                                          trialText = c.LblTrial.Text
                                                          Return ContinueTrial(c)
                                                      End Function))
        Assert.Contains("Trial runs used: " & count & " of 30.", trialText)
        Assert.Equal(count + 1, TrialCount())
        ' OutPutOk is VB True (-1) after a successful Make.
        Assert.Equal(-1, CInt(OutPutOk))

        Dim div As Integer
        ' Only the first MidiBuffSize bytes of the buffer are the composed file.
        Dim trk As List(Of List(Of Integer())) = ReadTracks(MidiBuff.Take(MidiBuffSize).ToArray(), div)
        Assert.Equal(9, trk.Count)
        ' These are the pitch classes of each chord: C = C E G, F = F A C, G = G B D.
        Dim tones As New Dictionary(Of String, Integer()) From {{"C", {0, 4, 7}}, {"F", {5, 9, 0}}, {"G", {7, 11, 2}}}
        ' Note-ons with velocity 0 act as note-offs, so they are left out.
        Dim noteOns = Function(t As Integer) trk(t).Where(Function(e) (e(1) And &HF0) = &H90 AndAlso e(3) > 0)
        ' Tracks 2–5 are the four accompaniment parts, each checked over all 8 measures.
        For part As Integer = 0 To 3
            For m As Integer = 0 To 7
                ' In 4/4, measure m covers ticks 4 * div * m up to 4 * div * (m + 1). With div
                ' 480, tick 2000 \ 1920 = 1, the second measure.
                Dim inMeasure As Integer() = noteOns(2 + part).Where(Function(e) e(0) \ (4 * div) = m).Select(Function(e) e(2) Mod 12).ToArray()
                Assert.True(inMeasure.Length > 0, "part " & part & " measure " & (m + 1) & " is silent")
                Assert.True(inMeasure.All(Function(pc) tones(ChordSongChords(m)).Contains(pc)), "part " & part & " measure " & (m + 1) & " leaves the chord " & ChordSongChords(m))
            Next
        Next
        ' &H99 is a note-on on the tenth channel, the General MIDI percussion channel.
        Assert.All(noteOns(6), Sub(e) Assert.Equal(&H99, e(1)))
        ' Track 1 holds the melody, 32 note-ons, all on the first channel.
        Assert.True(noteOns(1).Count() = 32 AndAlso noteOns(1).All(Function(e) e(1) = &H90), "the melody")

        ' The switch list from cPara.dat, and the programs and volumes of section 1 as the output has them.
        Dim cPara As String() = File.ReadAllLines(Path.Combine(App.Dir, "cPara.dat"))
        ' After the first five lines, cPara.dat holds only the switch list: one switch, at measure
        ' 001, to style 1.
        Assert.Equal({"001,1"}, cPara.Skip(5).ToArray())
        Ui.Invoke(Sub()
                      Dim main As FrmMain = FrmMain.DefInstance
                      Assert.True(main.Enabled, "the main window takes no clicks after the trial dialog")
                      Assert.Equal({"001: 1- Pop Beat"}, Items(main.LstSections))
                      Dim labels As Label() = {main._LblProgNum_0, main._LblProgNum_1, main._LblProgNum_2, main._LblProgNum_3, main._LblProgNum_4}
                      Dim sliders As TrackBar() = {main._CanGatVol_0, main._CanGatVol_1, main._CanGatVol_2, main._CanGatVol_3, main._CanGatVol_4}
                      For part As Integer = 0 To 4
                          ' Program change numbers are stored from 0 but labelled from 1, so
                          ' program 0 shows as "1".
                          Dim pc As Integer() = trk(2 + part).First(Function(e) (e(1) And &HF0) = &HC0)
                          ' Controller 7 is channel volume, and its value is the event's second
                          ' data byte.
                          Dim vol As Integer() = trk(2 + part).First(Function(e) (e(1) And &HF0) = &HB0 AndAlso e(2) = 7)
                          Assert.Equal(CStr(pc(2) + 1), labels(part).Text)
                          Assert.Equal(vol(3), sliders(part).Value)
                      Next
                  End Sub)
    End Sub

    <Fact> Public Sub MakeRefusesBeforeLoadAndProceedAndWithAStyleOfAnotherTime()
        Dim bad As String = Path.Combine(App.Dir, "notmidi.mid")
        File.WriteAllText(bad, "not a song")
        LoadSong(bad)
        Ui.Do(Sub() FrmMain.DefInstance.CmdMake.PerformClick())
        Assert.Equal("Please run <1.Load> and <2.Proceed> first.", Ui.LastMessage())

        Dim song As String = Path.Combine(App.Dir, "refuse.mid")
        WriteChordSong(song)
        LoadSong(song)
        Ui.Do(Sub() FrmMain.DefInstance.CmdMake.PerformClick())
        Assert.Equal("Please run <2.Proceed> first.", Ui.LastMessage())

        Assert.Equal("<Proceed> command complete.", Proceed())
        Dim count As Integer = TrialCount()
        Try
            PutStyles("3/4 Vienna Waltz")
            Ui.Do(Sub() FrmMain.DefInstance.CmdMake.PerformClick())
            Assert.StartsWith("Cannot Make Style < 3/4 Vienna Waltz> for Song <4/4>", Ui.LastMessage())
            Assert.Equal(count, TrialCount())
        Finally
            PutStyles("4/4 Pop Beat")
        End Try
    End Sub

    <Fact> Public Sub TrialDialogClosedWithoutContinueEndsTheProgram_PastThirtyTheChordListHides()
        ' The scenario runs in a separate process in a fresh folder. Nothing back within 90 s
        ' means it never ended.
        Dim dir As String = NewWorkFolder()
        Dim output As String = RunScenario("trial", dir, 90000)
        Assert.True(output IsNot Nothing, "the program did not end")
        ' Lines starting with three digits and a colon are left out, leaving only the scenario's
        ' own reports.
        Dim said As String() = output.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Select(Function(s) s.Trim()).Where(Function(s) Not Text.RegularExpressions.Regex.IsMatch(s, "^\d{3}:")).ToArray()
        Assert.Equal({"started", "licence 0, count 31, chord list shown False, Chords window shown False", "trial dialog shown", "closed"}, said)
        ' The settings file keeps the trial count at 31.
        Assert.Matches("(?s)""Cnt"".*?>31<", MonoSettings(dir))
    End Sub
End Class
