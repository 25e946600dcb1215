' M6 Chords window (FrmChord): cell editing through the grid's keys, the chord and drum-fill
' wizards, copy/paste, the mode labels, Accept Data, Save/Load .chd, Export and Close.
Imports MU2015

<Collection("App")>
Public Class ChordTests
    Private ReadOnly App As AppFixture
    Private Const DarkRed As Integer = &H80

    Public Sub New(ByVal app As AppFixture)
        Me.App = app
    End Sub

    Private Shared ReadOnly Property Frm As FrmChord
        Get
            Return FrmChord.DefInstance
        End Get
    End Property

    ' Loads an 8-measure C major song, runs 2.Proceed (Key Manager: Auto Detect Keys, Save) and opens
    ' the Chords window with the main window's Chords button. MakeAco gives C F G C F G C C.
    Private Sub OpenChords()
        WriteMidi("chords.mid", 4, 4, 120, 0,
                  Quarters(0, 60, 64, 67, 72, 65, 69, 72, 77, 67, 71, 74, 79, 60, 64, 67, 72, 65, 69, 72, 69, 67, 71, 74, 71, 64, 67, 72, 67, 60, 64, 67, 60))
        Assert.Equal("<Load In> command complete.", LoadSong("chords.mid"))
        Assert.Equal("<Proceed> command complete.", Proceed())
        Assert.True(Ui.Get(Function() ListMsCnt = 8 AndAlso Frm.LstTemp.Items.Count = 8), "no chord list: " & Ui.LastMessage())
        Ui.Invoke(Sub() FrmMain.DefInstance.CmdChords.PerformClick())
        Assert.True(Ui.Get(Function() Frm.Visible AndAlso Frm.Enabled))
        Assert.Equal("C", Cell(1, 2))
    End Sub

    Private Shared Function Cell(ByVal row As Integer, ByVal col As Integer) As String
        Return Ui.Get(Function() Frm.MSFlexGrid1.get_TextArray(Frm.faIndex(row, col))).Trim()
    End Function

    Private Shared Function Column(ByVal col As Integer) As String
        Return String.Join(",", Enumerable.Range(1, 8).Select(Function(r) Cell(r, col)))
    End Function

    ' Keys and characters as the user types them on the grid (its OnKeyDown / OnKeyPress).
    Private Shared Sub Press(ByVal k As Keys, Optional ByVal times As Integer = 1)
        For i As Integer = 1 To times
            Ui.Invoke(Sub() Raise(Frm.MSFlexGrid1, "KeyDown", New KeyEventArgs(k)))
        Next
    End Sub

    Private Shared Sub Type(ByVal text As String)
        For Each ch As Char In text
            Ui.Invoke(Sub() Raise(Frm.MSFlexGrid1, "KeyPress", New KeyPressEventArgs(ch)))
        Next
    End Sub

    ' Ctrl+Home to measure 001's MsNo cell, then arrows.
    Private Shared Sub GoToCell(ByVal row As Integer, ByVal col As Integer)
        Press(Keys.Home Or Keys.Control)
        Press(Keys.Down, row - 1)
        Press(Keys.Right, col - 1)
        Ui.Invoke(Sub() Assert.Equal({row, col}, {Frm.MSFlexGrid1.Row, Frm.MSFlexGrid1.Col}))
    End Sub

    ' Runs a user action; gives the text of the message box it raised ("" when none).
    Private Shared Function Answered(ByVal a As Action) As String
        Dim n As Integer
        SyncLock Ui.Seen : n = Ui.Seen.Count : End SyncLock
        Ui.Do(a)
        SyncLock Ui.Seen
            Return If(Ui.Seen.Count > n, Ui.Seen(Ui.Seen.Count - 1), "")
        End SyncLock
    End Function

    Private Shared Function ForeOle() As Integer
        Return Ui.Get(Function() Drawing.ColorTranslator.ToOle(Frm.MSFlexGrid1.ForeColor))
    End Function

    <Fact> Public Sub TypedChordIsNormalisedWhenTheCellIsLeftOrEnterPressed()
        OpenChords()
        GoToCell(2, 2)
        Press(Keys.Delete)
        Type("dbm7")
        Assert.Equal("dbm7", Cell(2, 2))
        Press(Keys.Down)                                 ' leaving the cell checks it
        Assert.Equal("Dbm7", Cell(2, 2))
        Assert.Equal(DarkRed, ForeOle())
        Assert.False(Ui.Get(Function() Frm.CmdSaveUsr.Enabled))
        ' "3" types "#", "=" types "+"; Enter checks the cell in place.
        Press(Keys.Delete)
        Type("f3m=")
        Press(Keys.Enter)
        Assert.Equal("F#m+", Cell(3, 2))
        ' An invalid chord (+ not last) becomes blank; letters outside the chord set are dropped.
        Press(Keys.Delete)
        Type("cx+m")
        Assert.Equal("c+m", Cell(3, 2))
        Press(Keys.Enter)
        Assert.Equal("", Cell(3, 2))
        ' Backspace drops one character; the last measure takes no chord.
        Press(Keys.Up)
        Press(Keys.Back)
        Assert.Equal("Dbm", Cell(2, 2))
        GoToCell(8, 2)
        Type("G")
        Assert.Equal("C", Cell(8, 2))
    End Sub

    <Fact> Public Sub DigitCellsTakeOnlyTheirDigitsAndShowTheModeNames()
        OpenChords()
        GoToCell(2, 4)
        Type("x8")
        Assert.Equal("8", Cell(2, 4))
        Assert.Equal("Ending", Ui.Get(Function() Frm.LblDMode.Text))
        Press(Keys.Right)
        Type("1")
        Assert.Equal("Variation", Ui.Get(Function() Frm.LblMMode.Text))
        Press(Keys.Delete)                               ' Drum/Inst clear to 0
        Assert.Equal("0", Cell(2, 5))
        Press(Keys.Right)
        Type("7")                                        ' Sty takes 1-5 only
        Assert.Equal("", Cell(2, 6))
        Type("3")
        Assert.Equal("3", Cell(2, 6))
        Press(Keys.Right)
        Type("introparts")                               ' Comments keep 10 characters
        Type("x")
        Assert.Equal("introparts", Cell(2, 7))
    End Sub

    <Fact> Public Sub CtrlEnterOnAChordOpensTheChordWizardWhoseOkWritesTheChord()
        OpenChords()
        GoToCell(4, 2)
        Press(Keys.Enter Or Keys.Control)
        Assert.True(Ui.WaitFor(Function() FrmTaoAc.DefInstance.Visible))
        Assert.Equal("Chord1, Measure 004:", Ui.Get(Function() FrmTaoAc.DefInstance.Text))
        Ui.Invoke(Sub()
                      Dim w As FrmTaoAc = FrmTaoAc.DefInstance
                      w.CmbRoot.SelectedIndex = 4                ' E
                      For Each o As RadioButton In {w.OptFlat, w.OptSus4, w.OptSeventh, w.Opt6None} : o.PerformClick() : Next
                      Assert.Equal("Ebs7", w.LblChStr.Text)
                      w.CmdOk.PerformClick()
                  End Sub)
        Assert.False(Ui.Get(Function() FrmTaoAc.DefInstance.Visible))
        Assert.Equal("Ebs7", Cell(4, 2))
        Assert.Equal(DarkRed, ForeOle())
        ' Chord2 column: its own wizard target; Cancel writes nothing.
        Press(Keys.Right)
        Press(Keys.Enter Or Keys.Control)
        Assert.True(Ui.WaitFor(Function() FrmTaoAc.DefInstance.Visible))
        Assert.Equal("Chord2, Measure 004:", Ui.Get(Function() FrmTaoAc.DefInstance.Text))
        Ui.Invoke(Sub() FrmTaoAc.DefInstance.CmdCancel.PerformClick())
        Assert.Equal("", Cell(4, 3))
    End Sub

    <Fact> Public Sub CtrlEnterOnDrumInstStyOpensTheFillWizardWhoseMakeAndSetWriteTheirDigits()
        OpenChords()
        GoToCell(5, 4)
        Press(Keys.Enter Or Keys.Control)
        Assert.True(Ui.WaitFor(Function() FrmDrFill.DefInstance.Visible AndAlso FrmDrFill.DefInstance.CmdMakeDr.Enabled))
        Assert.Equal("Measure 005, Column 04:", Ui.Get(Function() FrmDrFill.DefInstance.Text))
        Ui.Invoke(Sub()
                      FrmDrFill.DefInstance.OptDr1.PerformClick()       ' Fill1: 2 in the measure before, 1 here
                      FrmDrFill.DefInstance.CmdMakeDr.PerformClick()
                  End Sub)
        Assert.Equal("4,0,0,2,1,0,0,0", Column(4))
        Assert.Equal(DarkRed, ForeOle())
        ' Inst column, Intro2.
        Press(Keys.Right)
        Press(Keys.Enter Or Keys.Control)
        Assert.True(Ui.WaitFor(Function() FrmDrFill.DefInstance.Visible AndAlso FrmDrFill.DefInstance.Text = "Measure 005, Column 05:"))
        Ui.Invoke(Sub()
                      FrmDrFill.DefInstance.OptIntro2.PerformClick()
                      FrmDrFill.DefInstance.CmdMakeDr.PerformClick()
                  End Sub)
        Assert.Equal("0,0,0,0,3,0,0,0", Column(5))
        ' Sty column: Make is off there, Set writes the style switch.
        Press(Keys.Right)
        Press(Keys.Enter Or Keys.Control)
        Assert.True(Ui.WaitFor(Function() FrmDrFill.DefInstance.Visible AndAlso FrmDrFill.DefInstance.Text = "Measure 005, Column 06:"))
        Ui.Invoke(Sub()
                      Assert.False(FrmDrFill.DefInstance.CmdMakeDr.Enabled)
                      FrmDrFill.DefInstance.CmbStyIds.SelectedIndex = 3
                      FrmDrFill.DefInstance.CmdSetSwPoint.PerformClick()
                  End Sub)
        Assert.Equal("1,,,,4,,,", Column(6))
        ' A Tag that is no "row,col" hides the wizard with its one message.
        Dim n As Integer = Ui.Seen.Count
        Assert.Equal("Invalid Tag in call to Drum Wizard.", Answered(Sub()
                                                                         FrmDrFill.DefInstance.Tag = "abc,de"
                                                                         FrmDrFill.DefInstance.Show()
                                                                     End Sub))
        Assert.Equal(n + 1, Ui.Seen.Count)
        Assert.False(Ui.Get(Function() FrmDrFill.DefInstance.Visible))
    End Sub

    <Fact> Public Sub CtrlCAndCtrlVCopyAndPasteAChordSelectionAndTheModeLabelsFillTheirColumns()
        OpenChords()
        ' Chord1 of measures 1-3 (C F G) onto measures 5-7; the last measure never takes chords.
        GoToCell(1, 2)
        Press(Keys.Down Or Keys.Shift, 2)
        Press(Keys.C Or Keys.Control)
        GoToCell(6, 2)
        Press(Keys.V Or Keys.Control)
        Assert.Equal("C,F,G,C,F,C,F,C", Column(2))
        Assert.Equal(DarkRed, ForeOle())
        ' Both chord columns: pasted row by row.
        GoToCell(2, 3)
        Type("e")
        GoToCell(2, 2)
        Press(Keys.Right Or Keys.Shift)
        Press(Keys.C Or Keys.Control)
        GoToCell(4, 2)
        Press(Keys.V Or Keys.Control)
        Assert.Equal("C,F,G,F,F,C,F,C", Column(2))
        Assert.Equal(",E,,E,,,,", Column(3))
        ' A selection reaching into another column copies nothing.
        GoToCell(1, 3)
        Press(Keys.Right Or Keys.Shift)
        Press(Keys.C Or Keys.Control)
        GoToCell(5, 2)
        Press(Keys.V Or Keys.Control)
        Assert.Equal("F", Cell(5, 2))
        ' Drum column copy/paste.
        GoToCell(1, 4)
        Press(Keys.C Or Keys.Control)
        GoToCell(3, 4)
        Press(Keys.V Or Keys.Control)
        Assert.Equal("4,0,4,0,0,0,0,0", Column(4))
        ' Drum Mode and Instrum. Mode: 0 on odd measures, 5 on even.
        Ui.Invoke(Sub() Click(Frm.Label2))
        Assert.Equal("0,5,0,5,0,5,0,5", Column(4))
        Ui.Invoke(Sub() Click(Frm.Label4))
        Assert.Equal("0,5,0,5,0,5,0,5", Column(5))
    End Sub

    <Fact> Public Sub AcceptDataRewritesDataAcoAndTheMainListAndSaveAndLoadRoundTripAChdFile()
        OpenChords()
        Dim aco As String = Path.Combine(App.Dir, "Data.aco"), chd As String = Path.Combine(App.Dir, "accepted.chd")
        Dim made As Byte() = File.ReadAllBytes(aco)
        File.Delete(chd)
        GoToCell(3, 2)
        Press(Keys.Delete)
        Type("am")
        GoToCell(3, 7)
        Type("bridge")
        Assert.Equal("", Answered(Sub() Frm.CmdAcceptData.PerformClick()))
        Ui.Invoke(Sub()
                      Assert.False(Frm.Visible)                  ' Accept also closes the window
                      Assert.Equal(0, Drawing.ColorTranslator.ToOle(Frm.MSFlexGrid1.ForeColor))
                      Assert.Equal("003  Am", CStr(FrmMain.DefInstance.LstHa.Items(2)).Trim())
                      FrmMain.DefInstance.CmdChords.PerformClick()
                      Assert.True(Frm.CmdSaveUsr.Enabled)
                  End Sub)
        Assert.NotEqual(made, File.ReadAllBytes(aco))
        ' Save copies Data.aco (".chd" added); edits after it are undone by loading the file back.
        ChdName("accepted")
        Assert.Equal("", Answered(Sub() Frm.CmdSaveUsr.PerformClick()))
        Assert.Equal(File.ReadAllBytes(aco), File.ReadAllBytes(chd))
        Ui.Invoke(Sub() Click(Frm.Label2))
        GoToCell(3, 2)
        Type("7")
        Assert.Equal("", Answered(Sub() Frm.CmdLoadUsr.PerformClick()))
        Assert.Equal("C,F,Am,C,F,G,C,C", Column(2))
        Assert.Equal("4,0,0,0,0,0,0,0", Column(4))
        Assert.Equal("bridge", Cell(3, 7))
        Assert.Equal(DarkRed, ForeOle())
        Assert.False(Ui.Get(Function() Frm.CmdSaveUsr.Enabled))
        Assert.Equal("003  Am", Ui.Get(Function() CStr(FrmMain.DefInstance.LstHa.Items(2)).Trim()))
    End Sub

    ' The chord file's name, typed into the window's own path box (Browse there does nothing).
    Private Sub ChdName(ByVal name As String)
        Ui.Invoke(Sub() Frm.TxtUsrList.Text = If(name = "", "", Path.Combine(App.Dir, name)))
    End Sub

    ' A chord file as CmdAcceptList writes it: 35-char records, byte i (from 1) stored as plain + 54 + 3i, mod 256.
    Private Sub WriteChd(ByVal name As String, ByVal measures As Integer, ByVal firstSty As Char)
        Dim plain As String = String.Concat(Enumerable.Range(0, measures).Select(
            Function(m) Format(m, "000") & ":0:G....:0:.....:0:" & If(m = 0, firstSty, "0"c) & ":          ;"))
        File.WriteAllBytes(Path.Combine(App.Dir, name), plain.Select(Function(c, i) CByte((AscW(c) + 54 + 3 * (i + 1)) Mod 256)).ToArray())
    End Sub

    <Fact> Public Sub AcceptSaveAndLoadRefuseAnEmptyMeasureOneBadNamesAndForeignChordData()
        OpenChords()
        GoToCell(1, 2)
        Press(Keys.Delete)
        Assert.StartsWith("The Chord1 in the measure 001 cannot be empty", Answered(Sub() Frm.CmdAcceptData.PerformClick()))
        Ui.Invoke(Sub() Assert.Equal({True, 1, 2}, {Frm.Visible, Frm.MSFlexGrid1.Row, Frm.MSFlexGrid1.Col}))
        ' Measure 001 without a style switch (loaded from a file): the Sty check, column 6.
        WriteChd("nosty.chd", 8, "0"c)
        ChdName("")
        Assert.StartsWith("No Path Name to load Chord Data File *.chd", Answered(Sub() Frm.CmdLoadUsr.PerformClick()))
        ChdName("nosty")
        Assert.Equal("", Answered(Sub() Frm.CmdLoadUsr.PerformClick()))
        Assert.Equal("G,G,G,G,G,G,G,G", Column(2))
        Assert.StartsWith("The Sty in the measure 001 cannot be empty", Answered(Sub() Frm.CmdAcceptData.PerformClick()))
        Ui.Invoke(Sub() Assert.Equal({True, 1, 6}, {Frm.Visible, Frm.MSFlexGrid1.Row, Frm.MSFlexGrid1.Col}))
        GoToCell(1, 6)
        Type("2")
        Assert.Equal("", Answered(Sub() Frm.CmdAcceptData.PerformClick()))
        Ui.Invoke(Sub() FrmMain.DefInstance.CmdChords.PerformClick())
        ChdName("list.txt")
        Assert.StartsWith("Please use extension .chd", Answered(Sub() Frm.CmdSaveUsr.PerformClick()))
        Assert.False(File.Exists(Path.Combine(App.Dir, "list.txt")))
        ' A file for another song (7 measures, this one has 8) is refused and the window closes.
        WriteChd("short.chd", 7, "1"c)
        ChdName("short.chd")
        Assert.StartsWith("The Chord Data is invalid or not applicable for this song.", Answered(Sub() Frm.CmdLoadUsr.PerformClick()))
        Ui.Invoke(Sub()
                      Assert.False(Frm.Visible)
                      Assert.Equal(0, FrmMain.DefInstance.LstHa.Items.Count)
                      Assert.Equal("000", FrmMain.DefInstance.LblTotalMCnt.Text)
                  End Sub)
    End Sub

    <Fact> Public Sub ExportWritesChordListTxtAndCloseOnlyHidesTheWindow()
        OpenChords()
        Dim txt As String = Path.Combine(App.Dir, "ChordList.txt")
        File.Delete(txt)
        Assert.Equal("Chord list exported to the file named ChordList.txt", Answered(Sub() Frm.CmdExport.PerformClick()))
        Dim lines As String() = File.ReadAllLines(txt)
        Assert.Equal(8, lines.Length)
        Assert.Equal("001|C    |     |4|0|1|          ", lines(0))
        Assert.Equal("008|C    |     |0|0| |          ", lines(7))
        Dim shown As FrmChord = Ui.Get(Function() Frm)
        Ui.Invoke(Sub() Frm.CmdHide.PerformClick())
        Assert.False(Ui.Get(Function() shown.Visible))
        ' The window's close box (sent as a window manager does) also only hides it.
        Ui.Invoke(Sub() FrmMain.DefInstance.CmdChords.PerformClick())
        Assert.True(XClose("Edit Chord List"))
        Assert.True(Ui.WaitFor(Function() Not shown.Visible))
        Ui.Invoke(Sub() FrmMain.DefInstance.CmdChords.PerformClick())
        Assert.True(Ui.Get(Function() shown.Visible AndAlso Frm Is shown))
        Assert.Equal("C", Cell(1, 2))
    End Sub
End Class
