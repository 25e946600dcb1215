' M2 Browse, M3 1.Load In of a .mid (LoadMidi.exe) and its errors, the StrTestCnt check number.
Imports MU2015

''' <summary>
''' This shares the "App" collection and its fixture, so it never runs alongside the importer or
''' make tests.
''' </summary>
<Collection("App")>
Public Class LoadTests
    Private ReadOnly App As AppFixture

    Public Sub New(ByVal app As AppFixture)
        Me.App = app
    End Sub

    ''' <summary>
    ''' Writes a 3/4 song at tempo 96 into the fixture folder, with the given sharps and the keys as
    ''' quarter notes, and returns its path.
    ''' </summary>
    Private Function Song(ByVal name As String, ByVal sharps As Integer, ParamArray keys As Integer()) As String
        Dim p As String = Path.Combine(App.Dir, name)
        WriteMidi(p, 3, 4, 96, sharps, Quarters(0, keys))
        Return p
    End Function

    <Fact> Public Sub BrowsePutsTheChosenSongInTheInputBoxAndCancelEmptiesIt()
        Dim p As String = Song("browse.mid", 1, 64, 67, 64)
        ' The file dialog is answered with the path. Answering Nothing cancels it, and cancelling
        ' empties the input box.
        RunWith(Sub() FrmMain.DefInstance.CmdBrowse.PerformClick(), AnswerFileDialog(p))
        Assert.Equal(p, Ui.Get(Function() FrmMain.DefInstance.TxtInName.Text))
        RunWith(Sub() FrmMain.DefInstance.CmdBrowse.PerformClick(), AnswerFileDialog(Nothing))
        Assert.Equal("", Ui.Get(Function() FrmMain.DefInstance.TxtInName.Text))
    End Sub

    <Fact> Public Sub LoadInShowsKeyTempoAndTimeFromTheSignatureAndLastNote()
        ' One sharp ending on 64 (64 Mod 12 = 4, an E) reads as E minor. The next song, with the
        ' same sharp but ending on 67 (a G), reads as G major.
        Assert.Equal("<Load In> command complete.", LoadSong(Song("minor.mid", 1, 64, 66, 67, 71, 69, 67, 66, 64)))
        Assert.Equal("E  Minor, Tempo=96, 3/4", Ui.Get(Function() FrmMain.DefInstance.LblMusicType.Text))
        ' Ok1 is 1 after a successful load.
        Assert.Equal(1, Ui.Get(Function() CInt([GLOBAL].Ok1)))
        LoadSong(Song("major.mid", 1, 67, 71, 74, 72, 71, 69, 66, 67))
        Assert.Equal("G  Major, Tempo=96, 3/4", Ui.Get(Function() FrmMain.DefInstance.LblMusicType.Text))
    End Sub

    <Fact> Public Sub LoadInErrorsGiveTheirMessages()
        ' Each of the four failing loads below shows one message, hence n + 4 at the end.
        Dim n As Integer = Ui.Seen.Count
        LoadSong("")
        Assert.StartsWith("No Input File Name to load.", Ui.LastMessage())
        Dim missing As String = Path.Combine(App.Dir, "missing.mid")
        LoadSong(missing)
        Assert.Equal("Input file not found <" & missing & ">.", Ui.LastMessage())
        ' Ends on A with one sharp: neither G major's nor E minor's tonic.
        LoadSong(Song("offkey.mid", 1, 67, 71, 74, 69))
        Assert.StartsWith("Cannot understand the Key of the Music.", Ui.LastMessage())
        Assert.Equal("", Ui.Get(Function() FrmMain.DefInstance.LblMusicType.Text))
        ' A failed key check leaves Ok1 at 0 and the music type label empty.
        Assert.Equal(0, Ui.Get(Function() CInt([GLOBAL].Ok1)))
        ' LoadMidi's own failure (0xBF): its Error1.msg text is shown.
        Dim bad As String = Path.Combine(App.Dir, "bad.mid")
        File.WriteAllText(bad, "not a song")
        LoadSong(bad)
        Assert.Contains("Not a standard MIDI file.", Ui.LastMessage())
        Assert.Equal(n + 4, Ui.Seen.Count)
    End Sub

    <Fact> Public Sub FirstLoadStoresTheCheckNumberAndLaterLoadsKeepIt()
        ' The app name and licence flag are read first, so the Finally block can restore the flag.
        Dim app As String = Ui.Get(Function() [GLOBAL].MyAppStr)
        Dim licence As Short = Ui.Get(Function() [GLOBAL].LicenOk)
        Dim p As String = Song("check.mid", 0, 60, 64, 67, 60)
        ' A stored "0" means no check number yet, so the first load must store one.
        SaveSetting(app, "RegTsCntStr", "StrTestCnt", "0")
        Try
            LoadSong(p)
            Dim stored As String = GetSetting(app, "RegTsCntStr", "StrTestCnt", "0")
            Assert.NotEqual("0", stored)
            LoadSong(p)
            Assert.Equal(stored, GetSetting(app, "RegTsCntStr", "StrTestCnt", "0"))
            Assert.Equal(0, Ui.Get(Function() CInt([GLOBAL].ExeBiSua)))
            ' A different helper (another check number than the stored one) is marked.
            SaveSetting(app, "RegTsCntStr", "StrTestCnt", stored & "1")
            ' LicenOk is set to -1 first, so the 0 afterwards shows the mismatch cleared it.
            Ui.Invoke(Sub() [GLOBAL].LicenOk = -1)
            LoadSong(p)
            Assert.Equal(-1, Ui.Get(Function() CInt([GLOBAL].ExeBiSua)))
            Assert.Equal(0, Ui.Get(Function() CInt([GLOBAL].LicenOk)))
            ' The real number goes back so that later loads in other tests match again.
            SaveSetting(app, "RegTsCntStr", "StrTestCnt", stored)
        Finally
            ' Both globals are restored even when an assertion fails, since the main form is
            ' shared.
            Ui.Invoke(Sub()
                          [GLOBAL].ExeBiSua = 0
                          [GLOBAL].LicenOk = licence
                      End Sub)
        End Try
    End Sub
End Class
