' M5 2.Proceed: the Key Manager (KeyFindr.exe, Add/Remove/Save/Cancel), the trial counter, and
' MakeAco.exe's chord list in the main list and the Chords window; their error paths.
Imports MU2015

<Collection("App")>
Public Class ProceedTests
    ''' <summary>
    ''' Collection fixture; only its Dir is used, to find KeysData.Aco and test files.
    ''' </summary>
    Private ReadOnly App As AppFixture

    Public Sub New(ByVal app As AppFixture)
        Me.App = app
    End Sub

    Private Shared Sub Song(ByVal name As String, Optional ByVal channel As Integer = 0)
        ' Channel defaults to 0; the failure test passes 9 so that no notes are usable for key
        ' finding or chords.
        WriteChordSong(name, channel)
        Assert.Equal("<Load In> command complete.", LoadSong(name))
    End Sub

    ''' <summary>A Key Manager step list run in one go (a failure inside hides the form and fails
    ''' Proceed's RunWith, as for any dialog handler).</summary>
    Private Shared Function Steps(ByVal act As Action(Of FrmKeys)) As Func(Of FrmKeys, Boolean)
        ' Proceed calls its handler again while it returns False and stops at True. Steps runs the
        ' whole action in the first call and returns True, so no step is repeated.
        Return Function(k)
                   act(k)
                   Return True
               End Function
    End Function

    Private Shared Sub AddKey(ByVal k As FrmKeys, ByVal measure As String, ByVal key As Integer)
        ' Key indexes as the assertions below show them: 0 C Major, 2 G Major, 4 D Major, 16 F
        ' Major.
        k.TxtMsNo.Text = measure : k.CmbKey.SelectedIndex = key : k.CmdAddLine.PerformClick()
    End Sub

    <Fact> Public Sub ProceedDetectsCMajorAndShowsTheChordsOfEachMeasure()
        Song("cfgc.mid")
        Dim count As Integer = TrialCount()
        Dim found As String() = Nothing, keyShown As String = Nothing
        ' The detect-and-save handler is wrapped so the list can be captured before it acts.
        Dim auto As Func(Of FrmKeys, Boolean) = DetectAndSave()
        Assert.Equal("<Proceed> command complete.", Proceed(Function(k)
                                                               ' Only the first call after detection reports
                                                               ' completion is recorded, before auto can change the
                                                               ' list or key.
                                                               If found Is Nothing AndAlso k.LblKeyFindInfo.Text = "Key detection completed." Then found = Items(k.LstKeyUser) : keyShown = k.CmbKey.Text
                                                               Return auto(k)
                                                           End Function))
        Assert.Equal({"001: C  Major"}, found)
        Assert.Equal("C  Major", keyShown)
        ' Saved line format is three-digit measure, colon, two-digit key index, semicolon, key
        ' name. Here that is measure 001, index 00, C Major.
        Assert.Equal({"001:00;C  Major"}, File.ReadAllLines(Path.Combine(App.Dir, "KeysData.Aco")))
        ' Each completed Proceed adds one to the trial counter.
        Assert.Equal(count + 1, TrialCount())
        Ui.Invoke(Sub()
                      Dim main As FrmMain = FrmMain.DefInstance
                      Dim lines As String() = Items(main.LstHa)
                      Assert.True(main.LstHa.Visible)
                      Assert.Equal(8, lines.Length)
                      For m As Integer = 0 To 7
                          ' Each list line is measure number, spaces, chord, then a space, for
                          ' example "^001 +" followed by the first measure's chord.
                          Assert.Matches("^" & Format(m + 1, "000") & " +" & ChordSongChords(m) & " ", lines(m))
                      Next
                      main.CmdChords.PerformClick()
                      Dim grid = FrmChord.DefInstance.MSFlexGrid1
                      Assert.True(FrmChord.DefInstance.Visible)
                      ' Nine rows are the header plus one per measure.
                      Assert.Equal(9, grid.Rows)
                      For m As Integer = 1 To 8
                          ' TextArray is a flat, row-major array, so cell (row m, column 1) is at
                          ' m*Cols + 1.
                          Assert.Equal(Format(m, "000"), grid.get_TextArray(m * grid.Cols + 1))
                          Assert.Equal(ChordSongChords(m - 1), grid.get_TextArray(m * grid.Cols + 2).Trim())
                      Next
                      FrmChord.DefInstance.Hide()
                  End Sub)
    End Sub

    <Fact> Public Sub KeyManagerAddsRemovesSavesTheListAndCancelAborts()
        Song("keys.mid")
        Dim emptySave As String = Nothing, shownAfterEmptySave As Boolean, afterEdits As String() = Nothing, afterRemoveAll As Integer = -1
        Assert.Equal("<Proceed> command complete.", Proceed(Steps(Sub(k)
                                                                                  ' Ok on an empty list is refused with a message and
                                                                                  ' the form stays open; both are captured here.
                                                                                  k.CmdOk.PerformClick()
                                                                                  emptySave = k.LblKeyFindInfo.Text : shownAfterEmptySave = k.Visible
                                                                                  AddKey(k, "001", 16) : AddKey(k, "005", 2) : AddKey(k, "007", 16)
                                                                                  AddKey(k, "005", 4)   ' the same measure again replaces its key
                                                                                  ' After the four adds the list is 001, 005, 007,
                                                                                  ' because the second 005 replaced the first. Index 2
                                                                                  ' is 007, which is the one removed.
                                                                                  k.LstKeyUser.SelectedIndex = 2 : k.CmdRemoveLine.PerformClick()
                                                                                  afterEdits = Items(k.LstKeyUser)
                                                                                  k.CmdRemoveAll.PerformClick()
                                                                                  afterRemoveAll = k.LstKeyUser.Items.Count + k.LstKeyChPoints.Items.Count
                                                                                  ' Saved: the first line from measure 001, a line keeping the key dropped.
                                                                                  AddKey(k, "003", 2) : AddKey(k, "005", 2) : AddKey(k, "007", 0)
                                                                                  k.CmdOk.PerformClick()
                                                                              End Sub)))
        Assert.Equal("There is nothing in the Key List.", emptySave)
        Assert.True(shownAfterEmptySave)
        Assert.Equal({"001: F  Major", "005: D  Major"}, afterEdits)
        Assert.Equal(0, afterRemoveAll)
        Dim saved As String() = {"001:02;G  Major", "007:00;C  Major"}
        Assert.Equal(saved, File.ReadAllLines(Path.Combine(App.Dir, "KeysData.Aco")))

        ' Cancel: the Key Manager shows the saved list again; nothing is written, Proceed is aborted.
        Dim shown As String() = Nothing
        ' Cancel makes Proceed report aborted and leaves KeysData.Aco as saved.
        Assert.Equal("<Proceed> command aborted.", Proceed(Steps(Sub(k)
                                                                                 shown = Items(k.LstKeyUser)
                                                                                 AddKey(k, "002", 6)
                                                                                 k.CmdCancel.PerformClick()
                                                                             End Sub)))
        ' The Key Manager reopens showing the saved file's lines, not what was typed in the
        ' cancelled run.
        Assert.Equal({"001: G  Major", "007: C  Major"}, shown)
        Assert.Equal(saved, File.ReadAllLines(Path.Combine(App.Dir, "KeysData.Aco")))
    End Sub

    <Fact> Public Sub KeyFindrAndMakeAcoFailuresAreReported()
        ' Notes on the drum channel load, but neither key finding nor chord making can use them.
        Song("drums.mid", 9)
        Dim info As String = Nothing, usable As Boolean
        Dim started As Boolean = False
        ' Messages seen so far are counted, so only those shown during this Proceed are searched.
        Dim seenBefore As Integer = Ui.Seen.Count
        Assert.Equal("<Proceed> command error.", Proceed(Function(k)
                                                             ' First call: start detection and return False to be
                                                             ' called again when the form next updates.
                                                             If Not started Then started = True : k.CmdKeyDetect.PerformClick() : Return False
                                                             ' Detection still running: keep waiting.
                                                             If k.LblKeyFindInfo.Text = "KeyFinder started..." Then Return False
                                                             info = k.LblKeyFindInfo.Text
                                                             usable = k.CmdAddLine.Enabled AndAlso k.CmdOk.Enabled AndAlso k.CmdCancel.Enabled AndAlso k.CmdKeyDetect.Enabled
                                                             ' If the buttons stayed disabled, hiding the form
                                                             ' ends the handler, and the assertion on usable then
                                                             ' fails.
                                                             If Not usable Then k.Hide() : Return True
                                                             ' With a manual key the Key Manager saves, so
                                                             ' Proceed reaches MakeAco, whose failure message is
                                                             ' checked next.
                                                             AddKey(k, "001", 0)
                                                             k.CmdOk.PerformClick()
                                                             Return True
                                                         End Function))
        Assert.Equal("Sorry. Key not detected.", info)
        Assert.True(usable, "the Key Manager's buttons stay disabled after a failed detection")
        Assert.Contains(Ui.Seen.Skip(seenBefore), Function(m) m.StartsWith("No notes found in InPut.bin."))
        ' No chords reach the main list when MakeAco fails.
        Assert.Equal(0, Ui.Get(Function() FrmMain.DefInstance.LstHa.Items.Count))
        ' Ok2 stays 0 here, whereas a successful package load sets it to 1 (see SaveTests).
        Assert.Equal(0, CInt(Ok2))
    End Sub

    <Fact> Public Sub ProceedWithoutALoadedSongAsksForLoad()
        ' A Load that fails leaves the program as before any Load.
        Dim bad As String = Path.Combine(App.Dir, "notmidi.mid")
        File.WriteAllText(bad, "not a song")
        ' The Load result is not checked; only the state it leaves matters.
        LoadSong(bad)
        Ui.Do(Sub() FrmMain.DefInstance.CmdProceed.PerformClick())
        ' Proceed is refused as if no song had ever been loaded.
        Assert.Equal("Please run <1.Load> first.", Ui.LastMessage())
    End Sub
End Class
