' Runs the main form's command buttons, chiefly the Load In, Proceed and Make steps, which start
' an external helper process through Shell and pass it the window handle of CmdMessage. Results
' come back as KeyUp events on CmdMessage, whose handler reads the key value as a result code.
' CmdClickedID records which step started (1 Load In, 2 Proceed, 3 Make) so that the handler calls
' TiepGetNote, TiepMakeAco or TiepCompose. MessNo and TimerMess mark a pending result, and MessNo
' blocks another Proceed until the handler clears it. The rest covers playback buttons,
' per-section resets of instrument and volume arrays, and saving output.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class FrmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Proceed step: stops playback, requires Ok1 to be non-zero, asks before replacing chord data
    ''' loaded from a .mus file, and shows FrmKeys modally. It then launches the helper hidden and
    ''' returns at once, leaving MessNo = 2 and TimerMess running until CmdMessage_KeyUp handles the
    ''' result.
    ''' </summary>
    Private Sub CmdMakeAco_Click()
        If MessNo <> 0 Then Exit Sub
        ' These are bitwise Ors of Shorts, so a non-zero value in any one flag makes the whole
        ' result non-zero and the click is ignored.
        If (IsBusy0 Or IsBusy1 Or IsBusy2 Or IsBusy3) <> 0 Then Exit Sub
        MMControl1.Command = "Close"
        SwOfPlLed()
        If Testing And CmdTestOut.Enabled Then CmdTestOut_Click(CmdTestOut, New System.EventArgs())
        FrmChord.DefInstance.Hide()

        If Ok1 = 0 Then MsgBox("Please run <1.Load> first.", MsgBoxStyle.Information) : Exit Sub
        Dim StrMsg As String
        Dim Ans3 As Short
        If MUsLoaded Then
            StrMsg = "When you load a .mus file, the Chord Data and the Style Setting data already loaded from the file, so you may need not to create a new Chord Data automatically." & vbLf
            StrMsg += "-If you click <Ok> now, Midi Utility re-creates the new Chord Data for the song." & vbLf
            StrMsg += "-If you click <Cancel>, the loaded Chord Data will not be modified by Midi Utility."
            ' DefaultButton2 makes Cancel the default, so pressing Enter keeps the chord data
            ' loaded from the .mus file.
            Ans3 = MsgBox(StrMsg, MsgBoxStyle.OkCancel Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2)
            If Ans3 <> vbOK Then Exit Sub
        End If
        ' Ok2 is cleared before the helper runs, and the L2 error path clears it again.
        Ok2 = 0
        NewSong = -1
        '==============================================================================
        Dim RegD, RegN As Short
        ' When none of the three flags is set, the RegMakeCnt count is read before and after
        ' FrmConnect's cancel handler runs with Tag "Make". If the count did not rise and the
        ' earlier value is under 30, End stops the program. For example, "05" before and "05"
        ' after ends it, while a stored "30" lets it continue.
        If Not LicenOk And Not ServerOk And Not YearOk Then
            Dim MakeStr As String, MakeStr1 As String
            MakeStr = GetSetting(MyAppStr, "RegMakeCnt", "Cnt", "00")
            RegD = Val(MakeStr)
            FrmConnect.DefInstance.Tag = "Make" : FrmConnect.DefInstance.CmdCancel_Click(FrmConnect.DefInstance.CmdCancel, New System.EventArgs())
            MakeStr1 = GetSetting(MyAppStr, "RegMakeCnt", "Cnt", "00")
            RegN = Val(MakeStr1)
            If (RegN <= RegD) And RegD < 30 Then
                End
            End If
        End If
        '==============================================================================
        Dim SectLenIdxStr As String
        ' A negative index is replaced by 1 and sent as "1". Otherwise the Short is converted to
        ' text implicitly under Option Strict Off, so 3 becomes "3".
        If nSectLenIdx < 0 Then nSectLenIdx = 1 : SectLenIdxStr = "1" Else SectLenIdxStr = (nSectLenIdx)
        FrmChord.DefInstance.LstTemp.Items.Clear()
        LstHa.Items.Clear()

        Dim AcoLen As Integer
        ' Resume Next around FileLen means a missing KeysChInfo file leaves AcoLen at 0, so
        ' FrmKeys gets the Tag "NoKeysChInfo" instead of a byte count.
        AcoLen = 0 : On Error Resume Next : AcoLen = FileLen(KeysChInfo) : On Error GoTo 0
        If AcoLen > 0 Then FrmKeys.DefInstance.Tag = CStr(AcoLen) Else FrmKeys.DefInstance.Tag = "NoKeysChInfo"
        ' The flag is reset before the dialog opens. Only True after the dialog closes lets the
        ' step continue.
        FrmKeysOkClicked = False
        LblInName.Text = "" : FrmKeys.DefInstance.ShowDialog() '<- this Keys window for assign Keys for Major and Minor.
        ' Mono enables the forms that ShowDialog disabled again only when the dialog closes, and this one hides.
        For Each OpenF As Form In Application.OpenForms : OpenF.Enabled = True : Next
        If Not FrmKeysOkClicked Then LblInName.Text = "<Proceed> command aborted." : Exit Sub
        Dim Dostr As String
        ' Str adds a leading space to non-negative numbers, which separates AccMode from the
        ' program path. With AccMode 2, a handle of 1234 and index "1", the line is MyProg2 & " 2
        ' 1234 " & ThisVersion & " 1".
        Dostr = MyProg2 & Str(AccMode) & " " & Format(CmdMessage.Handle.ToInt32, "") & " " & ThisVersion & " " & SectLenIdxStr
        LblInName.Text = "Creating Chords Data..."
        Dim RetVal As Integer
        On Error Resume Next
        ' The old error file is deleted with errors ignored, so a missing file does not stop the
        ' step.
        Kill(ErrPathName2)
        On Error GoTo L2
        ' Only a failure inside Shell jumps to L2. Shell does not wait for the helper, so
        ' completion is detected only through CmdMessage_KeyUp.
        RetVal = Shell(Dostr, AppWinStyle.Hide) : On Error GoTo 0
        MyVmCode = 0
        MessNo = 2 : TimerMess.Enabled = True
        FrmChord.DefInstance.MSFlexGrid1.ForeColor = System.Drawing.ColorTranslator.FromOle(ListSavedOkColor)
        ' Clearing MUsLoaded means the next Proceed does not ask the .mus question again.
        MUsLoaded = 0
        Exit Sub
L2:     MsgBox("Cannot start MakeAco.exe", MsgBoxStyle.Critical)
        LblInName.Text = ""
        Ok2 = 0
    End Sub

    ''' <summary>
    ''' Shows the chord window only when FrmChord's list has entries. The key label gets the first 8
    ''' characters of the trimmed music type, so "C Major (4/4)" becomes "C Major ".
    ''' </summary>
    Private Sub CmdChords_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdChords.Click
        If NotShowChords Then Exit Sub
        If FrmChord.DefInstance.LstTemp.Items.Count > 0 Then
            Dim KeyStr As String
            KeyStr = Trim(DefInstance.LblMusicType.Text)
            KeyStr = VB.Left(KeyStr, 8)
            FrmChord.DefInstance.LblKey.Text = KeyStr
            FrmChord.DefInstance.Show()
        Else
            FrmChord.DefInstance.Hide()
        End If
    End Sub

    Private Sub CmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdHelp.Click
        HtmlHelp(0, "MidiUtil.chm", HH_DISPLAY_TOPIC, "Html/MidiUtilEg.htm")
    End Sub

    Private Sub CmdLoadIn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdLoadIn.Click
        CmdSave.Enabled = False : CmdSaveAs.Enabled = False
        ' CmdClickedID = 1 tells CmdMessage_KeyUp that the next result belongs to Load In. The
        ' save buttons stay disabled until Make enables them.
        CmdClickedID = 1
        CmdGetNote_Click()
    End Sub

    Private Sub CmdLoadSet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdLoadSet.Click
        Dim OpenFileDialog1 As New OpenFileDialog
        OpenFileDialog1.Filter = "Style Setting files (*.set)|*.set"
        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.RestoreDirectory = True
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Passes both the full path and the bare file name of the chosen .set file, then
            ' refreshes the displayed style name.
            FrmSaveSetting.DefInstance.LoadStySetting(OpenFileDialog1.FileName, GetNameWithoutPath(OpenFileDialog1.FileName))
            ShowViewStyName()
        End If
    End Sub

    Private Sub CmdMake_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdMake.Click
        ' The save buttons are enabled as soon as Compose starts, whatever its outcome.
        ' CmdOut_Click still refuses to save while OutPutOk is 0.
        CmdClickedID = 3 : CmdCompose_Click()
        CmdSave.Enabled = True : CmdSaveAs.Enabled = True
    End Sub

    ''' <summary>
    ''' TimerMess is stopped first. When MessTimeOut is set, the result is dropped and the early
    ''' exit also skips the MessNo reset at the end. OutPutOk and the intro and ending flags start
    ''' at 0 for every result.
    ''' </summary>
    Private Sub CmdMessage_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles CmdMessage.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim KeyData As Long = eventArgs.KeyData
        Dim TmpBs As Short, IntroOk As Short, EndingOk As Short, DumpMs As Short, GotMs1 As Short
        Dim TmpStr1 As String, TmpStr2 As String
        Dim SectLenNow As Short, SectLenEnd As Short
        Dim MsgBoxIntro As String, MsgBoxStr As String
        Dim TmpStrMly As String, TmpStrSnd As String
        MsgBoxIntro = ""
        TimerMess.Enabled = False
        If MessTimeOut Then Exit Sub
        OutPutOk = 0
        IntroOk = 0 : EndingOk = 0
        Select Case KeyData
            ' A failure is sent to the step named by CmdClickedID with -1. Only the Make case
            ' takes OutPutOk from TiepCompose and enables the test button again.
            Case 191 'Failed
                If CmdClickedID = 1 Then
                    LblInName.Text = "<Load In> command error." : TiepGetNote(-1)
                ElseIf CmdClickedID = 2 Then
                    LblInName.Text = "<Proceed> command error." : TiepMakeAco(-1)
                ElseIf CmdClickedID = 3 Then
                    LblInName.Text = "<Make> command error." : OutPutOk = TiepCompose(-1) : CmdTestOut.Enabled = True
                    If Playing And OutPutOk Then CmdTestOut_Click(CmdTestOut, New System.EventArgs())
                End If
            Case &H30 'ScriptLoadInFileOK
                LblInName.Text = "<Load In> command complete."
                ' Reads the first line of Error1.msg and deletes the file, ignoring errors. If the
                ' stored StrTestCnt is "0" and the file holds something else, that value is
                ' stored. Any later mismatch sets LicenOk to 0 and ExeBiSua to -1.
                On Error Resume Next : TmpBs = FreeFile() : FileOpen(TmpBs, "Error1.msg", OpenMode.Input)
                TmpStrSnd = LineInput(TmpBs) : FileClose(TmpBs) : Kill("Error1.msg")
                TmpStrMly = GetSetting(MyAppStr, "RegTsCntStr", "StrTestCnt", "0")
                If TmpStrMly = "0" And TmpStrSnd <> "0" Then
                    SaveSetting(MyAppStr, "RegTsCntStr", "StrTestCnt", TmpStrSnd)
                Else
                    If TmpStrSnd <> TmpStrMly Then LicenOk = 0 : ExeBiSua = -1
                End If
                On Error GoTo 0
                TiepGetNote(0)
            Case &H31, &H32, &H33, &H34, &H35, &H36, &H37, &H38, &H39 'ScriptMkAcoFileOK
                GotMs1 = 0 : DumpMs = 0
                LblInName.Text = "<Proceed> command complete."
                ' The received code is kept in MyVmCode before TiepMakeAco runs.
                MyVmCode = KeyData : TiepMakeAco(0)
                ' MoreMsInfo holds two lines, one for the intro and one for the ending: "0" means
                ' that part is ok, empty means nothing, and any other number is the count of
                ' measures to add. Each count is added to FrmGetML's box value. For example, intro
                ' 12 plus "3" gives 15 and the message "insert more 3 Ms.", while 14 plus "3"
                ' gives 17, which is over 16 and sets DumpMs.
                If AutoIntMs Then
                    TmpStr1 = "" : TmpStr2 = ""
                    On Error Resume Next : TmpBs = FreeFile() : FileOpen(TmpBs, MoreMsInfo, OpenMode.Input)
                    TmpStr1 = LineInput(TmpBs) : TmpStr2 = LineInput(TmpBs) : FileClose(TmpBs) : On Error GoTo 0
                    If TmpStr1 <> "" And TmpStr1 <> "0" Then
                        SectLenNow = CShort(FrmGetML.DefInstance.TxtIntro.Text) + CShort(TmpStr1)
                        If SectLenNow <= 16 Then MsgBoxIntro = "For intro: insert more " + TmpStr1 + " Ms. " Else DumpMs = -1
                    ElseIf TmpStr1 = "0" Then
                        MsgBoxIntro = "The intro is Ok. " : IntroOk = -1
                    Else
                        MsgBoxIntro = "Nothing for intro. "
                    End If
                    If TmpStr2 <> "" And TmpStr2 <> "0" Then
                        SectLenEnd = CShort(FrmGetML.DefInstance.TxtEnding.Text) + CShort(TmpStr2)
                        If SectLenEnd <= 16 Then MsgBoxIntro = MsgBoxIntro + "For ending: insert more " + TmpStr2 + " Ms." Else DumpMs = -1
                    ElseIf TmpStr2 = "0" Then
                        MsgBoxIntro = MsgBoxIntro + "The ending is Ok." : EndingOk = -1
                    Else
                        MsgBoxIntro = MsgBoxIntro + "Nothing for ending."
                    End If
                    GotMs1 = -1
                    ' And binds tighter than Or, so AutoIntMs is cleared when both intro and
                    ' ending are ok, or when DumpMs is set. Since these flags are only 0 or -1,
                    ' the bitwise operators act as logical ones.
                    If IntroOk And EndingOk Or DumpMs Then AutoIntMs = 0
                End If
                ' GotMs1 is set only when AutoIntMs was non-zero on entry, so no intro or ending
                ' message appears otherwise.
                If GotMs1 Then
                    If Not DumpMs Then
                        LblInName.Text = MsgBoxIntro
                    Else
                        LblInName.Text = "Sorry."
                        MsgBoxStr = "Sorry. Midi Utility could not tell you about the Intro and Ending for your song." & vbLf : MsgBoxStr += "Please try to remove all blank measures before and after your Melody Tunes and try again."
                        MsgBox(MsgBoxStr, MsgBoxStyle.Critical)
                    End If
                End If
            Case &H3A To &H63 'ScriptComposeOK
                ' The stored code is one more than the received value, so &H3A (58) is stored as
                ' 59.
                MyVcCode = KeyData + 1
                OutPutOk = TiepCompose(0)
                ' In StyMode a finished Make stops and closes playback and clears Testing, rather
                ' than enabling the test button.
                If StyMode Then
                    TryToStop() : MMControl1.Command = "Close" : Testing = 0 : LblInName.Text = "<Make> command complete."
                Else
                    LblInName.Text = "<Make> command complete." : CmdTestOut.Enabled = True
                    If Playing And OutPutOk Then CmdTestOut_Click(CmdTestOut, New System.EventArgs())
                End If
            Case Else
                CmdTestOut.Enabled = True
                ' Any other code enables the test button again and shows the raw number.
                LblInName.Text = "Executed command return bad <" & KeyData & ">"
                OutPutOk = 0
        End Select
        ' Clearing MessNo lets CmdMakeAco_Click run again.
        MessNo = 0
    End Sub

    ''' <summary>
    ''' The busy flags are checked again after the player is closed and SwOfPlLed runs. The method
    ''' then sets up FrmGetML for one of two cases: importing the melody of the selected file, or
    ''' generating music without one.
    ''' </summary>
    Private Sub CmdMidiView_Click()
        If (IsBusy0 Or IsBusy1 Or IsBusy2 Or IsBusy3) <> 0 Then Exit Sub
        MMControl1.Command = "Close"
        SwOfPlLed()
        If (IsBusy0 Or IsBusy1 Or IsBusy2 Or IsBusy3) <> 0 Then Exit Sub
        Dim TmpINm As String, Lena As Integer
        Dim TmpExt As String, NoMelody As Short
        TmpINm = TxtInName.Text
        TmpExt = UCase(VB.Right(TmpINm, 4))
        ' The extension check ignores case, so an empty name or "song.mus" sets NoMelody to -1.
        If Len(TmpINm) = 0 Or TmpExt = ".MUS" Then NoMelody = -1 Else NoMelody = 0
        If Testing And CmdTestOut.Enabled Then CmdTestOut_Click(CmdTestOut, New System.EventArgs())
        ' Both errors are ignored, so a missing MyInputSong leaves Lena at 0, which later disables
        ' key detection.
        Lena = 0 : On Error Resume Next : Kill(MyInputMel) : Lena = FileLen(MyInputSong) : On Error GoTo 0
        ' This is a single-line If, so the handler change, the copy and the reset all run only
        ' when NoMelody is 0. A failed copy goes to L5.
        If Not NoMelody Then On Error GoTo L5 : FileCopy((TxtInName.Text), MyInputMel) : On Error GoTo 0
        If Not NoMelody Then
            FrmGetML.DefInstance.CmdLoadIn.Enabled = True
            FrmGetML.DefInstance.Text = "Generate/Import Melody from: " + TxtInName.Text
            If NeedToConvertML Then
                FrmGetML.DefInstance.CmdKeyDetect.Enabled = False
                FrmGetML.DefInstance.LblKeyFindInfo.Text = ""
            Else
                ' In a single-line Else, every statement after the colon belongs to the Else
                ' branch, so the info label is cleared only when detection is disabled.
                If Lena > 0 Then FrmGetML.DefInstance.CmdKeyDetect.Enabled = True Else FrmGetML.DefInstance.CmdKeyDetect.Enabled = False : FrmGetML.DefInstance.LblKeyFindInfo.Text = ""
            End If
            FrmGetML.DefInstance.Panel1.Enabled = True
            FrmGetML.DefInstance.TxtScaleVol.Enabled = True
            FrmGetML.DefInstance.ChkNhan2.Enabled = True
            FrmGetML.DefInstance.TxtIntro.Enabled = True : FrmGetML.DefInstance.TxtEnding.Enabled = True
        Else
            FrmGetML.DefInstance.CmdLoadIn.Enabled = False
            FrmGetML.DefInstance.Text = "Auto Music Generatator"
            FrmGetML.DefInstance.CmdKeyDetect.Enabled = False
            FrmGetML.DefInstance.LblKeyFindInfo.Text = ""
            FrmGetML.DefInstance.Panel1.Enabled = False
            FrmGetML.DefInstance.TxtScaleVol.Enabled = False
            FrmGetML.DefInstance.ChkNhan2.Enabled = False
            ' With no melody AutoIntMs is cleared, so CmdMessage_KeyUp will not read MoreMsInfo.
            AutoIntMs = 0
            FrmGetML.DefInstance.TxtIntro.Enabled = False : FrmGetML.DefInstance.TxtEnding.Enabled = False
        End If
        FrmGetML.DefInstance.Show()
        Exit Sub
' Reached only when FileCopy fails.
L5:     MsgBox("Cannot get data from selected midi file.", MsgBoxStyle.Critical)
    End Sub

    Private Sub CmdMix_Click()
        ' The option forms read their starting value from Tag, which is formatted as a whole
        ' number.
        FrmOpt2.DefInstance.Tag = Format(AccMode, "0") : FrmOpt2.DefInstance.Show()
    End Sub

    Private Sub CmdMode_Click()
        FrmOpt1.DefInstance.Tag = Format(LoadModeIdx, "0") : FrmOpt1.DefInstance.Show()
    End Sub

    Private Sub CmdOpt1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOpt1.Click
        CmdMidiView_Click()
    End Sub

    Private Sub CmdOpt2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOpt2.Click
        CmdMode_Click()
    End Sub

    Private Sub CmdOpt3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOpt3.Click
        CmdMix_Click()
    End Sub

    ''' <summary>
    ''' After the OutPutOk check, a NoBrowse of False does nothing. With True it moves to
    ''' MyDataPath, checks OutName, adds ".mid" unless the name ends in .mid or .mus in any case (so
    ''' "tune" becomes "tune.mid"), and passes the result through the shared OutName to
    ''' CreateOutName.
    ''' </summary>
    Private Sub CmdOut_Click(ByVal NoBrowse As Boolean)
        If Not OutPutOk Then MsgBox("No Output to Save." + vbLf + "Please run Make to create an output.", MsgBoxStyle.Information) : Exit Sub
        Dim TmpPath As String, TmpExt As String
        If NoBrowse Then
            ChDir(MyDataPath) 'Change the dir back to save the mid file
            ' The first two characters are used as the drive, so "D:\Music" gives "D:". Errors
            ' from ChDrive are ignored.
            TmpPath = VB.Left(MyDataPath, 2) 'to change the chdrive to the MyPath
            If Len(TmpPath) = 2 Then On Error Resume Next : ChDrive(TmpPath) : On Error GoTo 0
            OutName = Trim(TxtOutName.Text)
            If Len(OutName) = 0 Then MsgBox("No Path Name to Save Output." & vbLf & "Please enter the Output Path Name for the output songs.", MsgBoxStyle.Information) : Exit Sub
            TmpExt = UCase(VB.Right(OutName, 4))
            If TmpExt <> ".MID" And TmpExt <> ".MUS" Then OutName = OutName + ".mid"
            Call CreateOutName(True)
        End If
    End Sub

    Private Sub CmdPause_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdPause.Click
        ' SetMCIButtons(2) sets the button state for a pause, and all six level LEDs turn to the
        ' off colour.
        TryToPause() : SetMCIButtons(2)
        _LblLed_0.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
        _LblLed_1.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
        _LblLed_2.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
        _LblLed_3.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
        _LblLed_4.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
        _LblLed_5.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
    End Sub

    Private Sub CmdPlay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdPlay.Click
        TryToPlay()

    End Sub

    Private Sub CmdProceed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdProceed.Click
        ' CmdClickedID = 2 routes the helper's result to TiepMakeAco.
        CmdClickedID = 2
        CmdMakeAco_Click()
    End Sub

    ''' <summary>
    ''' Clears program numbers 0 to 4 for the given section without updating any labels, whereas
    ''' CmdResetI does the same for GlSectNo and also sets the labels.
    ''' </summary>
    Private Sub DoResetI(ByVal LblStyIdx As Integer)
        Dim J As Integer
        For J = 0 To 4
            ProgNum(LblStyIdx, J) = 0
        Next
    End Sub

    Private Sub CmdResetI_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdResetI.Click
        Dim J As Short
        For J = 0 To 4
            ProgNum(GlSectNo, J) = 0
        Next
        _LblProgNum_0.Text = "0"
        _LblProgNum_1.Text = "0"
        _LblProgNum_2.Text = "0"
        _LblProgNum_3.Text = "0"
        _LblProgNum_4.Text = "0"
    End Sub

    Private Sub DoResetM(ByVal LblStyIdx As Integer)
        Dim J As Integer
        For J = 0 To 4
            ' Restores both instrument arrays for the section from their default tables.
            InstM(LblStyIdx, J) = InstDefM(LblStyIdx, J)
            InstS(LblStyIdx, J) = InstDefS(LblStyIdx, J)
        Next
    End Sub

    Private Sub CmdResetM_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdResetM.Click
        Dim J As Short
        For J = 0 To 4
            InstM(GlSectNo, J) = InstDefM(GlSectNo, J)
            InstS(GlSectNo, J) = InstDefS(GlSectNo, J)
        Next
        Call DisplaySusSetting(GlSectNo)
        _LblInstM_0.Text = Format(InstDefM(GlSectNo, 0), "0")
        _LblInstM_1.Text = Format(InstDefM(GlSectNo, 1), "0")
        _LblInstM_2.Text = Format(InstDefM(GlSectNo, 2), "0")
        _LblInstM_3.Text = Format(InstDefM(GlSectNo, 3), "0")
        _LblInstM_4.Text = Format(InstDefM(GlSectNo, 4), "0")
    End Sub

    ''' <summary>
    ''' Clears only columns 0 to 4 of the section's volumes. Column 5 keeps its value, unlike in
    ''' CmdResetV.
    ''' </summary>
    Private Sub DoResetV(ByVal LblStyIdx As Integer)
        Dim J As Integer
        For J = 0 To 4
            BngVol(LblStyIdx, J) = 0
        Next
    End Sub

    Private Sub CmdResetV_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdResetV.Click
        BngVol(GlSectNo, 0) = 0 : _CanGatVol_0.Value = 0
        BngVol(GlSectNo, 1) = 0 : _CanGatVol_1.Value = 0
        BngVol(GlSectNo, 2) = 0 : _CanGatVol_2.Value = 0
        BngVol(GlSectNo, 3) = 0 : _CanGatVol_3.Value = 0
        BngVol(GlSectNo, 4) = 0 : _CanGatVol_4.Value = 0
        ' Column 5 and its slider are reset to 80 instead of 0.
        BngVol(GlSectNo, 5) = 80 : _CanGatVol_5.Value = 80
    End Sub

    Private Sub CmdShChord_Click()
        If FrmChord.DefInstance.LstTemp.Items.Count > 0 Then
            FrmChord.DefInstance.Show()
        Else
            FrmChord.DefInstance.Hide()
        End If
    End Sub

    Private Sub CmdStyle_Click()
        ' InIdx must be set from StyIdx before FrmSections opens.
        InIdx = StyIdx
        FrmSections.DefInstance.ShowDialog()
        ' Mono enables the forms that ShowDialog disabled again only when the dialog closes, and this one hides.
        For Each OpenF As Form In Application.OpenForms : OpenF.Enabled = True : Next
    End Sub

    Private Sub CmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSave.Click
        ' A blank output name gets CmdOut_Click's no-name message (its NoBrowse = False path does nothing).
        CmdOut_Click(True)
    End Sub

    Private Sub CmdSaveAs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSaveAs.Click
        Dim SaveOK As Boolean, SaveFName As String
        SaveFName = ""
        ' DoMsSaveDialog fills SaveFName by reference. On success the name goes into TxtOutName
        ' and the save runs; on cancel the text box is cleared.
        SaveOK = DoMsSaveDialog(eventSender, eventArgs, SaveFName)
        If SaveOK Then TxtOutName.Text = SaveFName : CmdOut_Click(True) Else TxtOutName.Text = ""
    End Sub

    Private Sub CmdSaveSet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSaveSet.Click
        FrmSaveSetting.DefInstance.Show()
    End Sub

    Private Sub CmdStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdStop.Click
        ' Same as Pause, but SetMCIButtons(3) sets the stopped state.
        TryToStop() : SetMCIButtons(3) : _LblLed_0.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor) : _LblLed_1.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor) : _LblLed_2.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor) : _LblLed_3.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor) : _LblLed_4.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor) : _LblLed_5.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
    End Sub

    Private Sub CmdStyles_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdStyles.Click
        CmdStyle_Click()
    End Sub
End Class
