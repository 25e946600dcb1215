' M15 melody importer / auto music (FrmGetML): import a track (GetMelo.exe, then LoadMidi.exe),
' generate a melody, detect the key (KeyFindr.exe), and the failures of the helpers it runs.
Imports MU2015

''' <summary>
''' The "App" collection keeps these tests from running in parallel with the other tests in that
''' collection. They share one AppFixture, so the main form and its globals carry over from test to
''' test.
''' </summary>
<Collection("App")>
Public Class ImporterTests
    ''' <summary>
    ''' The fixture's Dir is the working folder where the songs are written and the helpers read and
    ''' write their files.
    ''' </summary>
    Private ReadOnly App As AppFixture

    Public Sub New(ByVal app As AppFixture)
        Me.App = app
    End Sub

    Private Shared Function MainForm() As FrmMain
        Return FrmMain.DefInstance
    End Function

    Private Shared Function Importer() As FrmGetML
        Return FrmGetML.DefInstance
    End Function

    ''' <summary>The first option button: opens "Generate/Import Melody" (auto music when the input box is empty).</summary>
    Private Shared Sub OpenImporter(ByVal inName As String)
        Ui.Do(Sub()
                  MainForm.TxtInName.Text = inName
                  MainForm.CmdOpt1.PerformClick()
              End Sub)
        Assert.True(Ui.WaitFor(Function() Importer.Visible), "the melody importer did not open")
    End Sub

    ''' <summary>Auto music: key, time and tempo, then Generate Music; waits until the helpers are done.</summary>
    Private Sub Generate(ByVal key As String, ByVal time As String, ByVal tempo As String)
        ' An empty input box opens the importer in auto music mode, with no source song.
        OpenImporter("")
        Dim started As String = ""
        Ui.Do(Sub()
                  Importer.CmbKey.SelectedItem = key
                  Importer.CmbTime.SelectedItem = time
                  Importer.TxtTempo.Text = tempo
                  Importer.CmdAutoMusic.PerformClick()
                  ' The status text is read in the same block right after the click, so it is the
                  ' text set when generation starts, before the helpers finish.
                  started = MainForm.LblInName.Text
              End Sub)
        Assert.Equal("Import and Converting melody...", started)
        ' The wait ends on success and on failure alike. MessNo must be back to 0, the message
        ' timer stopped, the status past both in-progress texts, and no message box still open.
        ' Callers then tell success from failure by the final status text.
        Assert.True(Ui.WaitFor(Function() [GLOBAL].MessNo = 0 AndAlso Not Importer.TimerMlMess.Enabled AndAlso
                                          MainForm.LblInName.Text <> "Import and Converting melody..." AndAlso MainForm.LblInName.Text <> "Creating Input Data..." AndAlso
                                          Not Application.OpenForms.Cast(Of Form).Any(Function(f) f.GetType().Name = "MessageBoxForm")),
                    "no answer: " & Ui.Get(Function() MainForm.LblInName.Text))
    End Sub

    <Fact> Public Sub ImportsTrack3WithIntroAndEndingAndProceedMakesItsChords()
        ' Conductor + 3 tracks; the melody (D major, 4 measures of 3/4, ends on D) is track 3.
        Dim p As String = Path.Combine(App.Dir, "band.mid")
        ' The arguments 3, 4, 96 and 2 match the 3/4 time, tempo 96 and two sharps (D major) that
        ' the import is expected to show.
        WriteMidi(p, 3, 4, 96, 2, Quarters(0, 50, 54, 57, 55, 50, 54, 57, 52, 54, 55, 54, 57, 50, 54, 42),
                  Quarters(0, 62, 64, 66, 67, 69, 71, 69, 67, 66, 64, 64, 62),
                  Quarters(0, 74, 73, 71, 69, 67, 66, 64, 66, 67, 69, 71, 73, 74, 73, 71, 69, 67, 69))
        ' The count of messages seen so far, so the assertion below can prove the load opened no
        ' message box.
        Dim n As Integer = Ui.Seen.Count
        LoadSong(p)
        ' LoadMidi's "!" error is not shown: it opens the importer on the song.
        Assert.True(Ui.WaitFor(Function() Importer.Visible), "the melody importer did not open")
        Assert.Equal(n, Ui.Seen.Count)
        Assert.Equal("Generate/Import Melody from: " & p, Ui.Get(Function() Importer.Text))
        Ui.Do(Sub()
                  ' The option buttons are indexed from 0, so _OptTrk_2 picks the third track, the
                  ' melody.
                  Importer._OptTrk_2.Checked = True
                  Importer.CmbKey.SelectedItem = "D  Major"
                  Importer.CmbTime.SelectedItem = "3/4"
                  Importer.TxtTempo.Text = "96"
                  Importer.TxtIntro.Text = "2"
                  Importer.TxtEnding.Text = "1"
                  Importer.CmdLoadIn.PerformClick()
              End Sub)
        ' Success needs both the completion text and MessNo back to 0, so a half-finished import
        ' does not pass.
        Assert.True(Ui.WaitFor(Function() MainForm.LblInName.Text = "<Load In> command complete." AndAlso [GLOBAL].MessNo = 0), "import: " & Ui.Get(Function() MainForm.LblInName.Text))
        Assert.Equal("D  Major, Tempo=96, 3/4", Ui.Get(Function() MainForm.LblMusicType.Text))

        ' 2.Proceed: the Key Manager's Auto Detect, then Save; the chord list has 2 + 4 + 1 measures.
        Assert.Equal("<Proceed> command complete.", Proceed())
        ' The measure total is shown zero-padded to three digits.
        Assert.Equal("007", Ui.Get(Function() MainForm.LblTotalMCnt.Text))
    End Sub

    <Fact> Public Sub GenerateMusicLoadsAMelodyInTheChosenKeyTimeAndTempo()
        Generate("D  Major", "3/4", "100")
        Assert.Equal("<Load In> command complete.", Ui.Get(Function() MainForm.LblInName.Text))
        Assert.Equal("D  Major, Tempo=100, 3/4", Ui.Get(Function() MainForm.LblMusicType.Text))
    End Sub

    <Fact> Public Sub GenerateReportsTheFailureOfGetMeloAndOfTheLoadMidiAfterIt()
        ' A folder where the helper must write its file makes it fail.
        Dim inPut As String = Path.Combine(App.Dir, "InPut.bin"), notes As String = Path.Combine(App.Dir, "Notes.aco")
        ' Finally removes the blocking folders even when an assertion fails; left in place they
        ' would make later generations in the shared folder fail too.
        Try
            If File.Exists(inPut) Then File.Delete(inPut)
            Directory.CreateDirectory(inPut)
            Dim n As Integer = Ui.Seen.Count
            Generate("G  Major", "4/4", "120")
            Assert.Equal("<GetMelody> command error.", Ui.Get(Function() MainForm.LblInName.Text))
            ' Exactly one message is shown for the GetMelo failure.
            Assert.Equal(n + 1, Ui.Seen.Count)
            Assert.StartsWith("GetMelo:", Ui.LastMessage())

            ' With InPut.bin free again, GetMelo succeeds and the blocked Notes.aco makes the
            ' LoadMidi run after it fail instead.
            Directory.Delete(inPut)
            If File.Exists(notes) Then File.Delete(notes)
            Directory.CreateDirectory(notes)
            Generate("G  Major", "4/4", "120")
            Assert.Equal(n + 2, Ui.Seen.Count)
            Assert.StartsWith("LoadMidi:", Ui.LastMessage())
            ' Ok1 ends at 0 after the LoadMidi failure, so no song counts as loaded.
            Assert.Equal(0, Ui.Get(Function() CInt([GLOBAL].Ok1)))
        Finally
            If Directory.Exists(inPut) Then Directory.Delete(inPut)
            If Directory.Exists(notes) Then Directory.Delete(notes)
        End Try
    End Sub

    <Fact> Public Sub DetectKeySetsTheKeyBoxFromKeyCodeDat()
        Dim p As String = Path.Combine(App.Dir, "bflat.mid")
        ' Minus 2 means two flats, which is B-flat major in 4/4 at tempo 120.
        WriteMidi(p, 4, 4, 120, -2, Quarters(0, 70, 72, 74, 75, 77, 74, 70, 65, 67, 69, 72, 70))
        LoadSong(p)
        OpenImporter(p)
        Ui.Do(Sub()
                  ' Index 0 is set first, so a changed selection afterwards can only come from the
                  ' detection.
                  Importer.CmbKey.SelectedIndex = 0
                  Importer.CmdKeyDetect.PerformClick()
              End Sub)
        Assert.True(Ui.WaitFor(Function() Importer.LblKeyFindInfo.Text = "Key detection completed."), Ui.Get(Function() Importer.LblKeyFindInfo.Text))
        ' KeyFindr writes the detected key to the first line of KeyCode.dat. The combo index must
        ' equal that number.
        Dim code As Integer = CInt(File.ReadAllLines(Path.Combine(App.Dir, "KeyCode.dat"))(0))
        Assert.Equal(code, Ui.Get(Function() Importer.CmbKey.SelectedIndex))
        Assert.Equal("Bb Major", Ui.Get(Function() CStr(Importer.CmbKey.SelectedItem)))
        ' The key label shows the signature's accidental count, here -2 for two flats.
        Assert.Equal("-2", Ui.Get(Function() Importer.LblKey.Text))
        ' Cancel closes the importer so that the next test opens it afresh.
        Ui.Do(Sub() Importer.CmdCancel.PerformClick())
    End Sub
End Class
