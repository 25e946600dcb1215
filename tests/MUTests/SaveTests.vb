' M13 Save / Save As the output (.mid, .mus), M4 Load In of a .mus, M14 Save Set / Load Set.
Imports MU2015

<Collection("App")>
Public Class SaveTests
    ''' <summary>
    ''' Collection fixture; Dir is where output, Data.aco, InPut.bin and set files are written.
    ''' </summary>
    Private ReadOnly App As AppFixture

    Public Sub New(ByVal app As AppFixture)
        Me.App = app
    End Sub

    <Fact> Public Sub SaveAsMidWritesTheDecodedOutputAndSaveMusThePackage()
        Dim main As FrmMain = Ui.Get(Function() FrmMain.DefInstance)
        WriteTenMeasureSong("save.mid")
        Assert.Equal("<Load In> command complete.", LoadSong("save.mid"))
        ' A name is set before any Make so that Save's refusal can be shown to write nothing.
        Ui.Invoke(Sub() main.TxtOutName.Text = Path.Combine(App.Dir, "early.mid"))
        Ui.Do(Sub() main.CmdSave.PerformClick())
        Assert.StartsWith("No Output to Save.", Ui.LastMessage())
        Assert.False(File.Exists(Path.Combine(App.Dir, "early.mid")))
        SectionLength(8)
        Assert.Equal("<Proceed> command complete.", Proceed())
        Assert.Equal("<Make> command complete.", Make())

        Dim mid As String = Path.Combine(App.Dir, "out.mid")
        ' RunWith clicks Save As and answers the file dialog with mid; the chosen path then
        ' appears in TxtOutName.
        RunWith(Sub() main.CmdSaveAs.PerformClick(), AnswerFileDialog(mid))
        Assert.Equal(mid, Ui.Get(Function() main.TxtOutName.Text))
        Dim buff As Byte() = MidiBuff.Take(MidiBuffSize).ToArray()
        Assert.Equal(buff, File.ReadAllBytes(mid))

        Dim mus As String = Path.Combine(App.Dir, "song.mus")
        Ui.Invoke(Sub() main.TxtOutName.Text = mus)
        Ui.Do(Sub() main.CmdSave.PerformClick())
        Dim b As Byte() = File.ReadAllBytes(mus)
        ' .mus layout checked below: an 8-byte ASCII tag, then a 4-byte big-endian length n =
        ' CodeStartIdx, n song bytes, one code byte, a 4-byte big-endian Data.aco length with its
        ' bytes, 5×11 style bytes, 25×3 part bytes, and six setting bytes.
        Assert.Equal("MUS-Data", Text.Encoding.ASCII.GetString(b, 0, 8))
        Dim n As Integer = CodeStartIdx
        ' Big-endian: for example n = 500 (&H1F4) → 00 00 01 F4.
        Assert.Equal({CByte(n >> 24), CByte((n >> 16) And 255), CByte((n >> 8) And 255), CByte(n And 255)}, b.Skip(8).Take(4))
        ' In the package, byte 11 of the song holds 2. The buffer copy is changed to match before
        ' comparing its first n bytes.
        buff(11) = 2
        Assert.Equal(buff.Take(n), b.Skip(12).Take(n))
        ' Only the low 8 bits of MyVmCode are stored, for example 300 → 44.
        Assert.Equal(MyVmCode Mod 256, CInt(b(12 + n)))
        Dim aco As Byte() = File.ReadAllBytes(Path.Combine(App.Dir, "Data.aco"))
        Dim p As Integer = 13 + n
        ' The length is read back big-endian, for example bytes 00 00 02 10 → 528.
        Assert.Equal(aco.Length, CInt(b(p)) << 24 Or CInt(b(p + 1)) << 16 Or CInt(b(p + 2)) << 8 Or b(p + 3))
        Assert.Equal(aco, b.Skip(p + 4).Take(aco.Length))
        p += 4 + aco.Length
        Dim styles As Short() = {StyIdxF1, StyIdxF2, StyIdxF3, StyIdxF4, StyIdxF5}
        For j As Integer = 0 To 4
            ' Each section takes 11 bytes: a 10-character ASCII style name, then its accompaniment
            ' volume. Section j starts at p + 11*j.
            Assert.Equal(BngStyF(styles(j)), Text.Encoding.ASCII.GetString(b, p + 11 * j, 10))
            Assert.Equal(GlAccVol(j), CShort(b(p + 11 * j + 10)))
        Next
        ' 55 = 5 sections × 11 bytes.
        p += 55
        For i As Integer = 0 To 24
            ' Part i is section i \ 5, part i Mod 5, at p + 3*i, for example i = 7 → section 1,
            ' part 2, at p + 21. Only the first two of its three bytes are checked.
            Assert.Equal({ProgNum(i \ 5, i Mod 5), BngVol(i \ 5, i Mod 5)}, {CShort(b(p + 3 * i)), CShort(b(p + 3 * i + 1))})
        Next
        ' 75 = 25 × 3. All bytes after that are compared as one array, so the file must end after
        ' these six values.
        Assert.Equal({1, CInt(StyMode), CInt(LblEcho(0)), main._CanGatEcho_0.Value, CInt(LblEcho(1)), main._CanGatEcho_1.Value}, b.Skip(p + 75).Select(Function(x) CInt(x)).ToArray())

        ' A read-only file is not overwritten; an empty name is refused.
        Dim ro As String = Path.Combine(App.Dir, "ro.mid")
        File.WriteAllText(ro, "keep")
        ' A read-only destination must make Save report an error and leave the old contents.
        File.SetAttributes(ro, FileAttributes.ReadOnly)
        Ui.Invoke(Sub() main.TxtOutName.Text = ro)
        Ui.Do(Sub() main.CmdSave.PerformClick())
        Assert.Equal("File creation error: The destination file <" & ro & "> is read only, cannot overwrite.", Ui.LastMessage())
        Assert.Equal("keep", File.ReadAllText(ro))
        ' A name of only a space counts as no name.
        Ui.Invoke(Sub() main.TxtOutName.Text = " ")
        Ui.Do(Sub() main.CmdSave.PerformClick())
        Assert.StartsWith("No Path Name to Save Output.", Ui.LastMessage())
    End Sub

    <Fact> Public Sub LoadInOfASavedMusRestoresSongChordsAndSectionsWithoutProceedThenMakes()
        Dim main As FrmMain = Ui.Get(Function() FrmMain.DefInstance)
        WriteTenMeasureSong("pack.mid")
        Assert.Equal("<Load In> command complete.", LoadSong("pack.mid"))
        SectionLength(8)
        Assert.Equal("<Proceed> command complete.", Proceed())
        Assert.Equal("<Make> command complete.", Make())
        ' Styles and volumes are changed after Make, so the package must carry the current
        ' settings.
        PutStyles("4/4 Swing Jazz", "4/4 Pop Beat")
        Ui.Invoke(Sub()
                      main._CanGatVol_0.Value = 90
                      main._CanGatVol_5.Value = 60
                  End Sub)
        Dim mus As String = Path.Combine(App.Dir, "pack.mus")
        Ui.Invoke(Sub() main.TxtOutName.Text = mus)
        Ui.Do(Sub() main.CmdSave.PerformClick())
        ' Section and chord list are recorded here to compare after the load brings them back.
        Dim sect As Integer = GlSectNo
        Dim chords As String() = Ui.Get(Function() Items(main.LstHa))
        Dim aco As Byte() = File.ReadAllBytes(Path.Combine(App.Dir, "Data.aco"))
        Dim progs As Short() = Enumerable.Range(0, 25).Select(Function(i) ProgNum(i \ 5, i Mod 5)).ToArray()
        Dim b As Byte() = File.ReadAllBytes(mus)
        ' The song length is taken from bytes 10 and 11, the low two bytes of the big-endian n,
        ' which holds only while n is below 65536.
        Dim song As Byte() = b.Skip(12).Take(CInt(b(10)) * 256 + b(11)).ToArray()

        ' Other settings, then the package loaded back: no Key Manager, no MakeAco.
        PutStyles(Nothing, "4/4 Slow Rock")
        Ui.Invoke(Sub()
                      main.CmdResetV.PerformClick()
                      main.CmdResetI.PerformClick()
                  End Sub)
        ' Data.aco is deleted so that its reappearance can only come from the package.
        File.Delete(Path.Combine(App.Dir, "Data.aco"))
        ' A .mus loads with its own message instead of the usual Load In result.
        Assert.Equal("MUs-Data load completed.", LoadSong(mus))
        Assert.Equal(song, File.ReadAllBytes(Path.Combine(App.Dir, "InPut.bin")))
        Assert.Equal(aco, File.ReadAllBytes(Path.Combine(App.Dir, "Data.aco")))
        Ui.Invoke(Sub()
                      ' Ok2 is 1, as after a Proceed, so Make can run without the Key Manager or
                      ' MakeAco.
                      Assert.Equal(1, CInt(Ok2))
                      Assert.Equal(chords, Items(main.LstHa))
                      Assert.EndsWith("Pop Beat", main._LblStyle_1.Text)
                      Assert.EndsWith("Pop Beat", BngSty(StyIdxF2))
                      Assert.Equal(90, main._CanGatVol_0.Value)
                      ' Both the slider and the stored volume for part 1 of the current section
                      ' come back.
                      Assert.Equal(90, CInt(BngVol(sect, 0)))
                      Assert.Equal(60, main._CanGatVol_5.Value)
                      Assert.Equal(60, CInt(GlAccVol(sect)))
                      Assert.Equal(progs, Enumerable.Range(0, 25).Select(Function(i) ProgNum(i \ 5, i Mod 5)).ToArray())
                      ' The label shows the program of the first part of the current section,
                      ' which is progs(sect*5).
                      Assert.Equal(CStr(progs(sect * 5)), main._LblProgNum_0.Text)
                  End Sub)
        Assert.False(FrmKeys.DefInstance.Visible)

        Assert.Equal("<Make> command complete.", Make())
        ' After Make, OutPutOk holds -1.
        Assert.Equal(-1, CInt(OutPutOk))
        ' Section 2 begins at measure 9 because the saved section length was 8.
        Assert.Equal({"001: 1- Swing Jazz", "009: 2- Pop Beat"}, Ui.Get(Function() Items(main.LstSections)))

        ' InPut.bin that cannot be created (a folder stands there) stops the load with its message.
        Dim inPut As String = Path.Combine(App.Dir, "InPut.bin")
        File.Delete(inPut)
        ' A folder with the file's name makes creating InPut.bin fail.
        Directory.CreateDirectory(inPut)
        Try
            ' A failed load returns an empty result, and the reason is shown as a message.
            Assert.Equal("", LoadSong(mus))
            Assert.Equal("Error: Could not create input data.", Ui.LastMessage())
        Finally
            ' The folder is removed even on failure, so later tests can write InPut.bin.
            Directory.Delete(inPut)
        End Try
    End Sub

    <Fact> Public Sub SaveSetWritesThe32LineSetAndLoadSetBringsSectionsBack()
        Dim main As FrmMain = Ui.Get(Function() FrmMain.DefInstance)
        PutStyles(Nothing, Nothing, "4/4 Bossa Nova")
        Ui.Invoke(Sub()
                      main._CanGatVol_1.Value = 77
                      main._CanGatVol_5.Value = 55
                  End Sub)
        Dim sect As Integer = GlSectNo
        Dim setFile As String = Path.Combine(App.Dir, "user1.set")
        ' Deleted first, so the lines read below can only come from this save.
        File.Delete(setFile)
        Ui.Invoke(Sub()
                      main.CmdSaveSet.PerformClick()
                      ' The name is given without an extension, and the file appears as user1.set.
                      FrmSaveSetting.DefInstance.TxtSettingPathName.Text = Path.Combine(App.Dir, "user1")
                      FrmSaveSetting.DefInstance.CmdSave.PerformClick()
                  End Sub)
        Dim lines As String() = File.ReadAllLines(setFile)
        Assert.Equal(32, lines.Length)
        ' Line index 2 starts with section 3's style name in quotes, followed by a comma.
        Assert.StartsWith("""" & BngStyF(StyIdxF3) & """,", lines(2))
        ' The line indexed by the section number ends with that section's accompaniment volume.
        Assert.EndsWith(",55", lines(sect))
        Assert.EndsWith(",77,0", lines(sect * 5 + 6))

        PutStyles(Nothing, Nothing, "4/4 Slow Rock")
        Ui.Invoke(Sub() main.CmdResetV.PerformClick())
        ' ResetV puts the volume sliders to 0, so the 77 checked after loading must come from the
        ' file.
        Assert.Equal(0, Ui.Get(Function() main._CanGatVol_1.Value))
        RunWith(Sub() main.CmdLoadSet.PerformClick(), AnswerFileDialog(setFile))
        Ui.Invoke(Sub()
                      Assert.EndsWith("Bossa Nova", main._LblStyle_2.Text)
                      Assert.EndsWith("Bossa Nova", Sect3StySele)
                      Assert.EndsWith("Bossa Nova", BngSty(StyIdxF3))
                      Assert.Equal(77, main._CanGatVol_1.Value)
                      Assert.Equal(77, CInt(BngVol(sect, 1)))
                      Assert.Equal(55, main._CanGatVol_5.Value)
                      Assert.Equal(55, CInt(GlAccVol(sect)))
                      ' After the load, the set dialog's field holds the loaded file, and
                      ' UserStyleLoad holds its name without folder or extension.
                      Assert.Equal(setFile, FrmSaveSetting.DefInstance.TxtSettingPathName.Text)
                      Assert.Equal("user1", UserStyleLoad)
                  End Sub)
        ' Section 3 is put back to Slow Rock so that the refused load below can be seen to change
        ' nothing.
        PutStyles(Nothing, Nothing, "4/4 Slow Rock")

        ' A file of any other length is refused and changes nothing.
        Dim bad As String = Path.Combine(App.Dir, "bad.set")
        ' 31 lines, one short of the required 32.
        File.WriteAllLines(bad, lines.Take(31))
        RunWith(Sub() main.CmdLoadSet.PerformClick(), AnswerFileDialog(bad))
        Assert.Equal("The data in <" & bad & "> is invalid: Bad LineCnt (31)", Ui.LastMessage())
        ' The refused file leaves section 3's style as it was.
        Assert.EndsWith("Slow Rock", Ui.Get(Function() main._LblStyle_2.Text))
    End Sub

    ''' <summary>Saves a set with setStyle in section 3, puts otherStyle there and loads the set back.</summary>
    Private Sub LoadSetBack(ByVal setStyle As String, ByVal otherStyle As String)
        ' Deleted first, so Load Set reads the set saved in this call.
        Dim setFile As String = Path.Combine(App.Dir, "user2.set")
        File.Delete(setFile)
        PutStyles(Nothing, Nothing, setStyle)
        Ui.Invoke(Sub()
                      FrmMain.DefInstance.CmdSaveSet.PerformClick()
                      FrmSaveSetting.DefInstance.TxtSettingPathName.Text = Path.Combine(App.Dir, "user2")
                      FrmSaveSetting.DefInstance.CmdSave.PerformClick()
                  End Sub)
        ' Another style goes into section 3 between save and load, so the loaded one can be told
        ' apart.
        PutStyles(Nothing, Nothing, otherStyle)
        RunWith(Sub() FrmMain.DefInstance.CmdLoadSet.PerformClick(), AnswerFileDialog(setFile))
    End Sub

    <Fact> Public Sub LoadSetShowsTheLoadedStyleOfTheSectionOnScreen()
        ' Section 3 is shown first, so the view's style name must update to the loaded style.
        PickSection(3)
        LoadSetBack("4/4 Bossa Nova", "4/4 Slow Rock")
        Assert.EndsWith("Bossa Nova", Ui.Get(Function() FrmMain.DefInstance.LblViewStyName.Text))
    End Sub

    <Fact> Public Sub StyleManagerCancelAfterLoadSetKeepsTheLoadedStylesForTheNextOk()
        LoadSetBack("4/4 Bossa Nova", "4/4 Slow Rock")
        ' Cancel in the style manager must not undo styles that Load Set just brought in.
        RunWith(Sub() FrmMain.DefInstance.CmdStyles.PerformClick(), OnForm(Of FrmSections)(Function(s)
                                                                                                s.CmdCancel.PerformClick()
                                                                                                Return True
                                                                                            End Function))
        ' Called with no style names, so a Bossa Nova in section 3 afterwards can only come from
        ' the loaded set.
        PutStyles()
        Assert.EndsWith("Bossa Nova", BngSty(StyIdxF3))
    End Sub
End Class
