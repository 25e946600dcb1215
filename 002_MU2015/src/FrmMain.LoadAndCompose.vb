' Loads an input song and starts the compose step, each by running an external program hidden and
' passing settings on one command line. CmdGetNote_Click prepares the input file, clears
' GLOBAL.Ok1 and Ok2, starts the first program and sets GLOBAL.MessNo to 1. CmdCompose_Click needs
' Ok2 set again, writes a user-data file of volumes and instrument numbers, builds the second
' command line and sets MessNo to 3. Both handlers return at once while MessNo is nonzero or any
' GLOBAL.IsBusy flag is set. SetMusicType fills StrTime and Tempo, which CmdCompose_Click checks
' against the chosen style and turns into arguments.
Imports VB = Microsoft.VisualBasic

Partial Friend Class FrmMain
    Inherits System.Windows.Forms.Form
#Region "Upgrade Support "
    ''' <summary>
    ''' Returns one shared form, creating it on first use and again after it has been disposed, with
    ''' m_InitializingDefInstance True only while the constructor runs.
    ''' </summary>
    Public Shared Property DefInstance() As FrmMain
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New FrmMain()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As FrmMain)
            m_vb6FormDefInstance = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Returns True and sets pStrStyle to a space plus the time-signature text from the first
    ''' header line of sFileName; on any failed check it returns False and leaves pStrStyle
    ''' unchanged.
    ''' </summary>
    Private Function GetStrStyle(ByRef sFileName As String, ByRef pStrStyle As String) As Boolean
        Dim i As Integer
        Dim j As Short
        Dim k As Integer
        Dim LineLen As Short
        Dim MaxLen As Short
        Dim Offset1 As Short
        Dim jOffset As Short
        Dim c As Char
        Dim MeasureTime As String
        Dim MyStrTemp As String
        Dim MyStrTemp2 As String

        MaxLen = 120
        Offset1 = 40

        GetStrStyle = False

        ' Reads at most 120 characters into a 128-space buffer, so a short file leaves trailing
        ' spaces, which never match the line feed the scan looks for.
        k = [GLOBAL].lopen(sFileName, 0) ' GLOBAL.OF_READ
        MyStrTemp2 = Space(128)
        i = [GLOBAL].lread(k, MyStrTemp2, MaxLen)
        [GLOBAL].lclose(k)
        MyStrTemp = MyStrTemp2
        jOffset = Offset1
        j = Offset1
        ' The scan uses zero-based Chars indexes from 40 up to the first line feed; a colon moves
        ' jOffset to two past it, and the last colon before the line feed wins.
        Do While j < MaxLen
            c = MyStrTemp.Chars(j)
            If c = ":" Then jOffset = j + 2
            If Asc(c) = 10 Then
                Exit Do
            End If
            j = j + 1
        Loop
        ' Fails when no line feed lies in positions 40 to 119, when the line feed sits at 40
        ' itself, or when no colon was found.
        If j >= MaxLen Then Exit Function
        If j = Offset1 Or jOffset = Offset1 Then Exit Function
        If UCase(Mid(MyStrTemp, 1, 5)) <> "MTRK," Then Exit Function
        ' Mid is one-based while j is zero-based, so a colon at index 50 and a line feed at 58
        ' give jOffset 52 and LineLen 6, taking indexes 51 to 56 and dropping the character just
        ' before the line feed.
        LineLen = j - jOffset
        If LineLen < 5 Then Exit Function
        MeasureTime = Mid(MyStrTemp, jOffset, LineLen)
        MyStrTemp = Mid(MeasureTime, 1, 3)
        ' Only these four time signatures are accepted, and just the first three characters are
        ' checked; the rest of the text is kept in pStrStyle.
        If (MyStrTemp <> "2/4") And (MyStrTemp <> "3/4") And (MyStrTemp <> "4/4") And (MyStrTemp <> "6/8") Then Exit Function
        pStrStyle = " " + MeasureTime

        GetStrStyle = True
    End Function

    ''' <summary>
    ''' Takes 1 for play, 2 for pause and 3 for stop; any other value leaves all three buttons as
    ''' they are.
    ''' </summary>
    Private Sub SetMCIButtons(ByVal bClicked As Integer)

        If bClicked = 1 Then '  Play
            CmdPlay.Enabled = False
            CmdPause.Enabled = True
            CmdStop.Enabled = True
        ElseIf bClicked = 2 Then ' Pause
            CmdPlay.Enabled = True
            CmdPause.Enabled = False
            CmdStop.Enabled = True
        ElseIf bClicked = 3 Then ' Stop
            CmdPlay.Enabled = True
            CmdPause.Enabled = False
            CmdStop.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Returns -1 when the output device opened and the messages were sent, and 0 when opening
    ''' failed.
    ''' </summary>
    Private Function ResetMidiDevice() As Short
        Dim hmo(1) As Integer
        Dim rest2 As Integer
        Dim rest3 As Integer
        Dim MidiErr As Integer
        Dim MidiAdd As Byte

        MidiErr = 0

        rest2 = [GLOBAL].midiOutOpen(hmo(0), MIDIMAPPER, 0, 0, 0)
        If rest2 <> 0 Then
            MsgBox("Could Not Open Midi Device.", vbCritical)
            ' The close is still called on the failed handle, and no messages are sent after a
            ' failure.
            rest3 = [GLOBAL].midiOutClose(hmo(0))
            MidiErr = 1
        End If

        If MidiErr = 0 Then
            ' Each pass adds the loop index, 0 to 15, to each of three fixed base values and sends
            ' the sums as short messages; the send results are not checked.
            For MidiAdd = 0 To 15
                rest3 = 31152 + MidiAdd
                rest2 = [GLOBAL].midiOutShortMsg(hmo(0), rest3)
                rest3 = 8325040 + MidiAdd
                rest2 = [GLOBAL].midiOutShortMsg(hmo(0), rest3)
                rest3 = 4197040 + MidiAdd
                rest2 = [GLOBAL].midiOutShortMsg(hmo(0), rest3)
            Next MidiAdd

            rest2 = [GLOBAL].midiOutClose(hmo(0))

        End If

        If MidiErr = 0 Then
            ResetMidiDevice = -1
        Else
            ResetMidiDevice = 0
        End If

    End Function

    Private Sub CmdAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAbout.Click
        FrmAbout.DefInstance.Show()
        FrmAbout.DefInstance.Activate()
    End Sub

    ''' <summary>
    ''' On OK, stores the chosen path in pStrFName and returns True; on cancel, returns False and
    ''' leaves pStrFName as it was.
    ''' </summary>
    Private Function DoMsSaveDialog(ByVal sender As System.Object, ByVal e As System.EventArgs, ByRef pStrFName As String) As Boolean
        Dim SaveFileDialog1 As New SaveFileDialog

        SaveFileDialog1.Filter = "MUs files (*.mus)|*.mus|Midi files (*.mid)|*.mid"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.RestoreDirectory = True

        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            pStrFName = SaveFileDialog1.FileName
            DoMsSaveDialog = True
        Else
            DoMsSaveDialog = False
        End If
    End Function

    Private Function DoMsOpenDialog(ByVal sender As System.Object, ByVal e As System.EventArgs, ByRef pStrFName As String) As Boolean

        Dim OpenFileDialog1 As New OpenFileDialog

        OpenFileDialog1.InitialDirectory = "c:\Mu438"
        OpenFileDialog1.Filter = "MUs files (*.mus)|*.mus|Midi files (*.mid)|*.mid"
        ' OpenTypeIdx is written back after OK, so the next open dialog starts on the file type
        ' chosen last time.
        OpenFileDialog1.FilterIndex = OpenTypeIdx
        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.RestoreDirectory = True

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            pStrFName = OpenFileDialog1.FileName
            OpenTypeIdx = OpenFileDialog1.FilterIndex
            DoMsOpenDialog = True
        Else
            DoMsOpenDialog = False
        End If

    End Function

    Private Sub CmdBrowse_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdBrowse.Click
        Dim IsOK As Boolean
        Dim pStrFName As String = ""

        ' Ignored while any busy flag is set; a cancelled dialog clears the input name so Load
        ' will ask for one.
        If ([GLOBAL].IsBusy0 Or [GLOBAL].IsBusy1 Or [GLOBAL].IsBusy2 Or [GLOBAL].IsBusy3) <> 0 Then Exit Sub

        IsOK = DoMsOpenDialog(eventSender, eventArgs, pStrFName)
        If IsOK Then
            TxtInName.Text = pStrFName
        Else
            TxtInName.Text = ""
        End If

    End Sub
    ''' <summary>
    ''' Checks state and the style's time signature, writes the user-data file, builds the command
    ''' line and starts the compose program hidden.
    ''' </summary>
    Public Sub CmdCompose_Click()
        Dim FNo As Short
        Dim i As Short
        Dim j As Short
        Dim s As Integer
        Dim MyStr As String
        Dim jStr As String
        Dim MyLen As Short
        Dim MyAuth As String
        Dim MyAuth0 As Short
        Dim MyAuth1 As Short
        Dim KqName As String
        Dim m As String
        Dim n As Short
        Dim p As Short

        If [GLOBAL].MessNo <> 0 Then Exit Sub

        If ([GLOBAL].IsBusy0 Or [GLOBAL].IsBusy1 Or [GLOBAL].IsBusy2 Or [GLOBAL].IsBusy3) <> 0 Then Exit Sub
        MMControl1.Command = "Close"
        SwOfPlLed()

        ' Busy flags are checked again after closing the player and calling SwOfPlLed, since those
        ' steps come between the two checks.
        If ([GLOBAL].IsBusy0 Or [GLOBAL].IsBusy1 Or [GLOBAL].IsBusy2 Or [GLOBAL].IsBusy3) <> 0 Then Exit Sub

        [GLOBAL].NewSong = 0

        ' Ok2 is required; the first message only picks the wording when Ok1 is also 0.
        If [GLOBAL].Ok1 = 0 And [GLOBAL].Ok2 = 0 Then
            MsgBox("Please run <1.Load> and <2.Proceed> first.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If [GLOBAL].Ok2 = 0 Then
            MsgBox("Please run <2.Proceed> first.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If ([GLOBAL].Testing And CmdTestOut.Enabled) Then CmdTestOut_Click(CmdTestOut, New System.EventArgs)
        CmdTestOut.Enabled = False

        ' Takes the first space-delimited word of the primary style entry, which GetStrStyle's
        ' form of a leading space followed by the time signature puts first.
        MyStr = [GLOBAL].BngSty([GLOBAL].StyIdxF1)
        i = 1
        Do While Mid(MyStr, i, 1) = " "
            i = i + 1
        Loop
        j = i

        Do While Mid(MyStr, i, 1) <> " "
            i = i + 1
        Loop

        MyLen = i - j
        jStr = Mid(MyStr, j, MyLen)

        ' The style is refused unless its word matches StrTime exactly, e.g. a 3/4 style for a 4/4
        ' song.
        If StrComp(jStr, StrTime) <> 0 Then
            MyStr = "Cannot Make Style <" + MyStr
            MyStr = MyStr + "> for Song <" + StrTime + ">" & vbLf
            MyStr = MyStr + "Please choose a style with the same Timesignature as in the input song."
            MsgBox(MyStr, MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' Defaults fit 4/4 and are replaced for 2/4, 3/4 and 6/8; for 6/8 the measure is 12 with
        ' half length 6, 2 per LED and 6 LEDs.
        [GLOBAL].MeasureLen = 16
        [GLOBAL].HalfLen = 8
        TicPerLed = 4
        SoLed = 4

        If StrTime = "2/4" Then
            [GLOBAL].MeasureLen = 8 : [GLOBAL].HalfLen = 4 : TicPerLed = 4 : SoLed = 2
        End If
        If StrTime = "3/4" Then
            [GLOBAL].MeasureLen = 12 : [GLOBAL].HalfLen = 8 : TicPerLed = 4 : SoLed = 3
        End If
        If StrTime = "6/8" Then
            [GLOBAL].MeasureLen = 12 : [GLOBAL].HalfLen = 6 : TicPerLed = 2 : SoLed = 6
        End If

        If [GLOBAL].StyMode = 0 Then
            KqName = MyProg3
        Else
            KqName = MyProgX
        End If

        m = KqName
        FNo = FreeFile()
        ' Writes five lines, one per row j, each with sixteen three-digit fields joined by commas.
        FileOpen(FNo, MyVUserData, OpenMode.Output)
        For j = 0 To 4
            MyStr = ""
            MyStr = MyStr & Format([GLOBAL].GlAccVol(j), "000")
            MyStr = MyStr & "," & Format([GLOBAL].ProgNum(j, 0), "000")
            MyStr = MyStr & "," & Format([GLOBAL].ProgNum(j, 1), "000")
            MyStr = MyStr & "," & Format([GLOBAL].ProgNum(j, 2), "000")
            MyStr = MyStr & "," & Format([GLOBAL].ProgNum(j, 3), "000")
            MyStr = MyStr & "," & Format([GLOBAL].ProgNum(j, 4), "000")
            MyStr = MyStr & "," & Format([GLOBAL].BngVol(j, 0), "000")
            MyStr = MyStr & "," & Format([GLOBAL].BngVol(j, 1), "000")
            MyStr = MyStr & "," & Format([GLOBAL].BngVol(j, 2), "000")
            MyStr = MyStr & "," & Format([GLOBAL].BngVol(j, 3), "000")
            MyStr = MyStr & "," & Format([GLOBAL].BngVol(j, 4), "000")
            ' Each instrument field packs InstS as tens and InstM as units, so InstS 2 and InstM 3
            ' give "023"; a value over 999 would widen the field.
            MyStr = MyStr & "," & Format([GLOBAL].InstS(j, 0) * 10 + [GLOBAL].InstM(j, 0), "000")
            MyStr = MyStr & "," & Format([GLOBAL].InstS(j, 1) * 10 + [GLOBAL].InstM(j, 1), "000")
            MyStr = MyStr & "," & Format([GLOBAL].InstS(j, 2) * 10 + [GLOBAL].InstM(j, 2), "000")
            MyStr = MyStr & "," & Format([GLOBAL].InstS(j, 3) * 10 + [GLOBAL].InstM(j, 3), "000")
            MyStr = MyStr & "," & Format([GLOBAL].InstS(j, 4) * 10 + [GLOBAL].InstM(j, 4), "000")
            PrintLine(FNo, MyStr)
        Next j
        FileClose(FNo)
        ' Speed argument from Tempo: 140 or more gives 4, 100 to 139 gives 4, 90 to 99 gives 2,
        ' below 90 gives 1.
        s = 4
        If Tempo < 140 Then s = 4
        If Tempo < 100 Then s = 2
        If Tempo < 90 Then s = 1
        m = m + Str(s)
        ' Slider values are inverted, so a slider at 4 passes 5.
        j = 9 - _CanGatEcho_0.Value
        p = 9 - _CanGatEcho_1.Value
        ' Str puts a leading space before non-negative numbers, which separates these arguments
        ' with no explicit blanks.
        m = m & Str(j) & Str(p)
        i = 1
        m = m + Str(i)

        m = m & " " & [GLOBAL].BngStyF([GLOBAL].StyIdxF1)
        m = m & " " & [GLOBAL].BngStyF([GLOBAL].StyIdxF2)
        m = m & " " & [GLOBAL].BngStyF([GLOBAL].StyIdxF3)
        m = m & " " & [GLOBAL].BngStyF([GLOBAL].StyIdxF4)
        m = m & " " & [GLOBAL].BngStyF([GLOBAL].StyIdxF5)
        n = CShort([GLOBAL].LblEcho(0)) - 1
        m = m & Str(n)
        p = CShort([GLOBAL].LblEcho(1)) - 1
        ' The handle of CmdMessage is passed so the external program can address this form.
        m = m & Str(p) & Str([GLOBAL].MyVmCode) & " " & CmdMessage.Handle.ToInt32
        m = m & " " & [GLOBAL].StyMode & " " & 0 & " " & 0 & " " & 1 & " " & ThisVersion
        s = Len(m)
        ' Command lines over 260 characters are not run; the global KqName file and Temp.dat are
        ' deleted first, ignoring errors if they are absent.
        If s > 260 Then
            On Error Resume Next
            Kill([GLOBAL].KqName)
            Kill("Temp.dat")
            On Error GoTo 0
            MsgBox("Error: <MyStr3>" & vbLf & "Length: " & s, MsgBoxStyle.Critical)
            Exit Sub
        End If
        On Error GoTo 0

        ' Runs only when none of the three licence flags is set, and shows FrmConnect tagged
        ' "Comp".
        If Not [GLOBAL].LicenOk And Not [GLOBAL].ServerOk And Not [GLOBAL].YearOk Then
            MyAuth = GetSetting([GLOBAL].MyAppStr, "RegMakeCnt", "Cnt", "00")
            MyAuth0 = CType(Val(MyAuth), Short)
            FrmConnect.DefInstance.Tag = "Comp"
            FrmConnect.DefInstance.ShowDialog()
            ' Mono enables the forms that ShowDialog disabled again only when the dialog closes, and this one hides.
            For Each OpenF As Form In Application.OpenForms : OpenF.Enabled = True : Next
            MyAuth = GetSetting([GLOBAL].MyAppStr, "RegMakeCnt", "Cnt", "00")
            MyAuth1 = CType(Val(MyAuth), Short)
            ' The program ends at once unless the stored count is now greater than before the
            ' dialog.
            If MyAuth1 <= MyAuth0 Then
                End
            End If
        End If

        LblInName.Text = "Creating Output Data..."
        LblInName.Refresh()
        LstSections.Items.Clear()
        On Error Resume Next
        ' The old error file is removed so any error file found later comes from this run.
        Kill(ErrPathName3)
        On Error GoTo L0

        s = Shell(m, AppWinStyle.Hide)
        On Error GoTo 0
        [GLOBAL].MyVcCode = 0
        ' MessNo 3 blocks both handlers until it is reset to 0, and TimerMess is started for the
        ' run just launched.
        [GLOBAL].MessNo = 3
        TimerMess.Enabled = True
        CmdTestOut.Enabled = False
        Exit Sub

L0:
        MsgBox("Cannot start " + KqName, MsgBoxStyle.Critical)
        LblInName.Text = ""
        Exit Sub

    End Sub

    ''' <summary>
    ''' Prepares the input song and starts the first external program, then sets MessNo to 1.
    ''' </summary>
    Public Sub CmdGetNote_Click()
        Dim s As Integer
        Dim j As Short
        Dim FLen As Integer
        Dim FExt As String
        Dim MyInFName As String

        Dim CmdStr As String

        If [GLOBAL].MessNo <> 0 Then Exit Sub

        FExt = ""
        [GLOBAL].MUsLoaded = 0

        ' The text box is used unless an auto-music run is pending and not yet made.
        If (Not [GLOBAL].IsAutoMusic) Or [GLOBAL].AutoMusicMade Then
            If Len(TxtInName.Text) = 0 Then
                CmdStr = "No Input File Name to load." & vbLf
                CmdStr = CmdStr + " -Click <Browse> button to find a song you want to make an accompaniment. Or" & vbLf
                CmdStr = CmdStr + " -Click <Start Melody Importer> to generate some testing music without melody."
                MsgBox(CmdStr, MsgBoxStyle.Information)
                Exit Sub
            End If
            MyInFName = TxtInName.Text
            On Error GoTo L2
            ' FileLen is used as an existence check; a missing file jumps to L2.
            FLen = FileLen(MyInFName)
            On Error GoTo 0
            [GLOBAL].IsAutoMusic = False
            ' The last four characters, upper-cased, choose the .MUS path below; other names are
            ' copied as they are.
            FExt = UCase(VB.Right(MyInFName, 4))
        End If

        If ([GLOBAL].IsBusy0 Or [GLOBAL].IsBusy1 Or [GLOBAL].IsBusy2 Or [GLOBAL].IsBusy3) <> 0 Then Exit Sub

        FrmChord.DefInstance.Hide()
        FrmChord.DefInstance.LstTemp.Items.Clear()
        LstHa.Items.Clear()
        LblTotalMCnt.Text = "000"
        ' Both flags are cleared before the run, so Compose stays refused until Ok2 is set again.
        [GLOBAL].Ok1 = 0
        [GLOBAL].Ok2 = 0

        j = 0
        CmdStr = MyProg1
        ' On a reload the previous input files are kept and neither copied nor rebuilt.
        If Not [GLOBAL].IsReLoad Then

            On Error Resume Next
            Kill("Error1.msg")
            Kill(MyInputSong)
            Kill(KeysChInfo)
            On Error GoTo 0
            If FExt = ".MUS" Then
                j = TachMUsSavedData()
                ' j is a Short, so Not j is nonzero for any value but -1; only a return of -1
                ' continues, 0 or other values jump to L3.
                If Not j Then GoTo L3
                [GLOBAL].MUsLoaded = True : [GLOBAL].MUsDataSetLoaded = 0
            Else
                On Error GoTo L1
                ' A failed copy jumps to L1.
                FileCopy(TxtInName.Text, MyInputSong)
            End If
            On Error GoTo 0
        End If

        [GLOBAL].DosFileName = MyInputSong
        ' Gives e.g. "/2 " plus the file name, the form's handle and the version when LoadModeIdx
        ' is 2.
        CmdStr = CmdStr & " /" & Format([GLOBAL].LoadModeIdx, "") & " " & [GLOBAL].DosFileName & " " & Format(CmdMessage.Handle.ToInt32, "") & " " & ThisVersion
        If ([GLOBAL].Testing And CmdTestOut.Enabled) Then CmdTestOut_Click(CmdTestOut, New System.EventArgs)
        LblInName.Text = "Creating Input Data..."
        FrmGetML.DefInstance.LblKeyFindInfo.Text = ""

        ' Set before launching, so a later click reads the text box instead of waiting on
        ' auto-music.
        [GLOBAL].AutoMusicMade = True
        On Error GoTo L0
        s = Shell(CmdStr, AppWinStyle.Hide)
        On Error GoTo 0
        [GLOBAL].MessNo = 1
        TimerMess.Enabled = True
        Exit Sub
L0:
        MsgBox("Cannot start " + CmdStr, MsgBoxStyle.Critical)
        [GLOBAL].LoadName = ""
        Exit Sub
L1:
        MsgBox("Cannot create input data.", MsgBoxStyle.Critical)
        LblInName.Text = ""
        [GLOBAL].LoadName = ""
        Exit Sub
L2:
        MsgBox("Input file not found <" + MyInFName + ">.", MsgBoxStyle.Critical)
        LblInName.Text = ""
        [GLOBAL].LoadName = ""
        Exit Sub
L3:
        LblInName.Text = ""
        [GLOBAL].LoadName = ""

    End Sub
    ''' <summary>
    ''' Returns 1 and sets StrTime, Tempo and the music-type label from the first line of
    ''' MyMusicType; returns 0 on a read error or an unknown key.
    ''' </summary>
    Private Function SetMusicType() As Short
        ' Get Music Type
        Dim jFlag As Short
        Dim i As Short
        Dim j As Short
        Dim LFlag As Short
        Dim jStr As String
        Dim TempStr As String
        Dim TempoStr As String
        Dim i1 As Short
        Dim NTextStr As String

        jFlag = 0
        On Error GoTo L0
        FileOpen(2, MyMusicType, OpenMode.Input)
        TempStr = LineInput(2)
        On Error GoTo 0
        FileClose(2)
        ' Notes.aco fields are read from the right: the time signature, then the tempo, then all
        ' text before the third-last comma as the key. Example "A,B,96,3/4" gives StrTime "3/4",
        ' TempoStr "96" and key text "A". Field B is not read.
        i = Len(TempStr)
        j = i
        jStr = ""
        Do While i > 0 And jStr <> ","
            i = i - 1
            jStr = Mid(TempStr, i, 1)
        Loop
        StrTime = VB.Right(TempStr, j - i)
        i = i - 1
        LFlag = i

        jStr = ""
        Do While i > 0 And jStr <> ","
            i = i - 1
            jStr = Mid(TempStr, i, 1)
        Loop
        TempoStr = Mid(TempStr, i + 1, LFlag - i)

        ' Tempo keeps 120 when the tempo field does not convert to a Short.
        Tempo = 120
        On Error Resume Next
        Tempo = CType(TempoStr, Short)
        On Error GoTo 0

        i = i - 1
        jStr = ""
        Do While i > 0 And jStr <> ","
            i = i - 1
            jStr = Mid(TempStr, i, 1)
        Loop
        ' The key is all text left of the third comma from the end, found by the third scan.
        NTextStr = VB.Left(TempStr, i - 1)

        LFlag = 0
        i1 = 0
        ' Searches BngKh entries 0 to 27 for an exact match; the label shows the BngGm entry at
        ' the same index.
        Do
            If BngKh(i1) = NTextStr Then
                LFlag = -1
            End If
            If LFlag <> 0 Then Exit Do
            i1 = i1 + 1
        Loop While i1 <= 27
        ' StrTime and Tempo are already replaced here even when the key is refused.
        If LFlag = 0 Then
            jFlag = 1
            TempStr = "Cannot understand the Key of the Music. Please try to:" & vbLf
            TempStr = TempStr + "- Verify Key-Signature and Last Note in the song," & vbLf
            TempStr = TempStr + "- Transpose your song into another Key." & vbLf
            TempStr = TempStr + "- Start the Melody Importer to convert your song."
            MsgBox(TempStr, MsgBoxStyle.Critical)
            LblMusicType.Text = ""
            SetMusicType = 0
            Exit Function
        Else
            NTextStr = BngGm(i1)
        End If

        ' For example "Major C, Tempo=96, 3/4" if BngGm gives "Major C".
        LblMusicType.Text = NTextStr + ", Tempo=" + TempoStr + ", " + StrTime
        If jFlag = 0 Then
            SetMusicType = 1
        Else
            SetMusicType = 0
        End If
        Exit Function
' The file is closed here too so channel 2 is free for the next call.
L0:
        FileClose(2)
        jFlag = 1
        MsgBox("Cannot read Notes.aco", MsgBoxStyle.Critical)
        LblMusicType.Text = ""
        On Error GoTo 0
        SetMusicType = 0
    End Function
End Class
