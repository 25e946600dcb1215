' Loads composition parameters into the section controls, writes the generated output as either a
' plain byte copy or a .MUS container, and shuts down MIDI and forms on exit. GetMidiOut fills the
' shared MidiBuff from KqName, sets CodeStartIdx after the second end-of-track marker and rewrites
' the bytes after it. CreateMyKq and CreateOutName then write that buffer out. The .MUS path also
' writes CodeStartIdx, whatever ProgNum and BngVol hold (which SetCompPara loads from the
' parameter file) and the chord data file. Exit hides the form, silences notes, closes devices,
' deletes temporary files, closes every form and ends the process.
Option Strict Off
Option Explicit On
Partial Friend Class FrmMain
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Reads five sections of five program/volume pairs into ProgNum and BngVol, lists the
	''' remaining lines in LstSections, then shows row GlSectNo in the controls. A failed open shows
	''' one message and returns; a failed read jumps to L1, which closes the file before reporting.
	''' </summary>
	Private Sub SetCompPara()
        Dim ErrorMess, S, PSu1, PSu2, Sec As String
		Dim f1, f2 As Short
		Dim sf As Short

		sf = FreeFile
        On Error GoTo ErrHandler
        FileOpen(sf, MyCompoData, OpenMode.Input)
        ' From here each Input failure, such as a missing or non-numeric value, goes to L1 instead
        ' of ErrHandler.
        On Error GoTo L1

        Input(sf, ProgNum(0, 0))
        Input(sf, BngVol(0, 0))
        Input(sf, ProgNum(0, 1))
        Input(sf, BngVol(0, 1))
        Input(sf, ProgNum(0, 2))
        Input(sf, BngVol(0, 2))
        Input(sf, ProgNum(0, 3))
        Input(sf, BngVol(0, 3))
        Input(sf, ProgNum(0, 4))
        Input(sf, BngVol(0, 4))
        ' Each section ends with two more values; f1 and f2 are overwritten by every section and
        ' not read afterwards.
        Input(sf, f1)
        Input(sf, f2)

        Input(sf, ProgNum(1, 0))
        Input(sf, BngVol(1, 0))
        Input(sf, ProgNum(1, 1))
        Input(sf, BngVol(1, 1))
        Input(sf, ProgNum(1, 2))
        Input(sf, BngVol(1, 2))
        Input(sf, ProgNum(1, 3))
        Input(sf, BngVol(1, 3))
        Input(sf, ProgNum(1, 4))
        Input(sf, BngVol(1, 4))
        Input(sf, f1)
        Input(sf, f2)

        Input(sf, ProgNum(2, 0))
        Input(sf, BngVol(2, 0))
        Input(sf, ProgNum(2, 1))
        Input(sf, BngVol(2, 1))
        Input(sf, ProgNum(2, 2))
        Input(sf, BngVol(2, 2))
        Input(sf, ProgNum(2, 3))
        Input(sf, BngVol(2, 3))
        Input(sf, ProgNum(2, 4))
        Input(sf, BngVol(2, 4))
        Input(sf, f1)
        Input(sf, f2)

        Input(sf, ProgNum(3, 0))
        Input(sf, BngVol(3, 0))
        Input(sf, ProgNum(3, 1))
        Input(sf, BngVol(3, 1))
        Input(sf, ProgNum(3, 2))
        Input(sf, BngVol(3, 2))
        Input(sf, ProgNum(3, 3))
        Input(sf, BngVol(3, 3))
        Input(sf, ProgNum(3, 4))
        Input(sf, BngVol(3, 4))
        Input(sf, f1)
        Input(sf, f2)

        Input(sf, ProgNum(4, 0))
        Input(sf, BngVol(4, 0))
        Input(sf, ProgNum(4, 1))
        Input(sf, BngVol(4, 1))
        Input(sf, ProgNum(4, 2))
        Input(sf, BngVol(4, 2))
        Input(sf, ProgNum(4, 3))
        Input(sf, BngVol(4, 3))
        Input(sf, ProgNum(4, 4))
        Input(sf, BngVol(4, 4))
        Input(sf, f1)
        Input(sf, f2)
        ' Errors past this point are no longer caught by this routine's handlers.
        On Error GoTo 0

        Dim a As Short

        S = ""
        ' Each remaining line is a section entry: its first three characters are the label and its
        ' last character a style number, which must be a digit for the conversion into a. For
        ' example "Int 3" gives "Int: Main_C" when StyMode is not 0, or "Int: 3-" plus
        ' BngStyMadeName(2) from its fifth character on when StyMode is 0.
        Do While Not EOF(sf)
            S = LineInput(sf)
            PSu1 = Strings.Left(S, 3)
            PSu2 = Strings.Right(S, 1)
            a = PSu2
            If StyMode = 0 Then
                LstSections.Items.Add(PSu1 & ": " & PSu2 & "-" & Mid(BngStyMadeName(a - 1), 5))
            Else
                ' Only 1, 2 and 3 are matched; any other number, including 4, gives Main_D.
                If a = 1 Then
                    Sec = "Main_A"
                ElseIf a = 2 Then
                    Sec = "Main_B"
                ElseIf a = 3 Then
                    Sec = "Main_C"
                Else
                    Sec = "Main_D"
                End If
                LstSections.Items.Add(PSu1 & ": " & Sec)
            End If
        Loop

        FileClose(sf)

        ' The five controls are separate fields, so the loop picks each one by J; values come from
        ' row GlSectNo, which must lie in 0 to 4.
        Dim J As Short
		For J = 0 To 4
			If J = 0 Then
				_CanGatVol_0.Value = BngVol(GlSectNo, J)
				_LblProgNum_0.Text = Format(ProgNum(GlSectNo, J), "0")
			ElseIf J = 1 Then 
				_CanGatVol_1.Value = BngVol(GlSectNo, J)
                _LblProgNum_1.Text = Format(ProgNum(GlSectNo, J), "0")
			ElseIf J = 2 Then 
				_CanGatVol_2.Value = BngVol(GlSectNo, J)
                _LblProgNum_2.Text = Format(ProgNum(GlSectNo, J), "0")
			ElseIf J = 3 Then 
				_CanGatVol_3.Value = BngVol(GlSectNo, J)
                _LblProgNum_3.Text = Format(ProgNum(GlSectNo, J), "0")
			ElseIf J = 4 Then 
				_CanGatVol_4.Value = BngVol(GlSectNo, J)
                _LblProgNum_4.Text = Format(ProgNum(GlSectNo, J), "0")
			End If
		Next J

        Exit Sub


ErrHandler: 
        MsgBox("Cannot open data file <cPara.dat> for reading.", MsgBoxStyle.Critical ) ' No file found!!!!!
        Exit Sub

L1: 
        FileClose(sf)
        ErrorMess = "The data in <cPara.dat> is invalid." & Chr(10)
        ErrorMess = ErrorMess & "You may have an incorrect version of Compose.exe installed."
        MsgBox(ErrorMess, MsgBoxStyle.Critical ) ' File error!!!!!
	End Sub
	
    ''' <summary>
    ''' Writes MidiBuff to KqName2 and returns -1 when the written file is non-empty, or 0 when it
    ''' is empty or a write or length check raises an error.
    ''' </summary>
    Private Function CreateMyKq() As Short
		Dim kqh As Integer
		Dim kqNum, BytesToSend As Integer
		Dim J As Integer
		Dim MyStr As String
		Dim ExeSoLan As String
		Dim ExeThu As Short
		Dim FileSize As Integer
		
		On Error GoTo CannotCheck
		kqh = lcreat(KqName2, 0)
		kqNum = 0
		MyStr = Space(2100)
		' Bytes are packed into a 2100-character string and flushed every 2048, so the buffer
		' never overflows; the final partial block, possibly zero bytes, is written after the
		' loop.
		For J = 0 To MidiBuffSize - 1
			kqNum = kqNum + 1
			Mid(MyStr, kqNum, 1) = Chr(MidiBuff(J))
			If kqNum >= 2048 Then
				BytesToSend = lwrite(kqh, MyStr, kqNum)
				kqNum = 0
			End If
		Next J
		BytesToSend = lwrite(kqh, MyStr, kqNum)
		lclose(kqh)
		
		' End stops the whole program at once, skipping the rest of this function and any cleanup.
		If ExeBiSua Then
			End
		End If
		
		On Error Resume Next
		' With none of the three flags set, a counter read through GetSetting, defaulting to "00",
		' ends the program once it exceeds 30; lookup errors are ignored here.
		If Not LicenOk And Not ServerOk And Not YearOk Then
			ExeSoLan = GetSetting(MyAppStr, "RegMakeCnt", "Cnt", "00")
			ExeThu = Val(ExeSoLan)
			If ExeThu > 30 Then
				End
			End If
		End If
		
		On Error GoTo CannotCheck
		FileSize = FileLen(KqName2)
        If FileSize <> 0 Then
            CreateMyKq = -1
            On Error GoTo 0
            Exit Function
        End If
        ' An empty written file returns 0; its handle is already closed.
        Exit Function
		
' Any error after the handle was created lands here; the handle is closed and 0 returned.
CannotCheck: 
		On Error GoTo 0
		lclose(kqh)
		CreateMyKq = 0
	End Function
    Sub CreateOutName(ByVal NoBrowser As Boolean)
        Dim B As Byte
        Dim ChunkId, S1, C As String
        Dim AcoLenErr, acoh, acolen, L, AoPh, zh As Integer
        Dim AttrVal As Short
        Dim TmpStr, CurrentFileType As String
        Dim J, k As Short
        Dim cou As Integer
        Dim Echo1Slider, Echo2Slider, Echo2Voice, Echo1Voice, InstCode, supo As Short

        ' The last four characters are compared in upper case, so "song.mus" also takes the
        ' container path.
        CurrentFileType = UCase(Strings.Right(OutName, 4))

        On Error GoTo CannotCreate
        zh = lcreat(OutName, 0)
        On Error GoTo 0
        ' Both save buttons stay disabled while writing because DoEvents inside the loops lets
        ' clicks through; each exit path below re-enables them as it needs.
        CmdSave.Enabled = False
        CmdSaveAs.Enabled = False

        TmpStr = Space(2100)
        If CurrentFileType <> ".MUS" Then
            J = 0
            For cou = 0 To MidiBuffSize - 1
                J = J + 1
                Mid(TmpStr, J, 1) = Chr(MidiBuff(cou))
                If J >= 2048 Then
                    AoPh = lwrite(zh, TmpStr, J)
                    J = 0
                End If
                System.Windows.Forms.Application.DoEvents()
            Next cou
            AoPh = lwrite(zh, TmpStr, J)
            lclose(zh)
        Else
            ChunkId = MyHdStr
            AoPh = lwrite(zh, ChunkId, 8)

            S1 = "        "
            ' LongTo4Bytes fills S1 with four bytes of CodeStartIdx; a nonzero return aborts
            ' through SupoErr, which closes the file.
            supo = LongTo4Bytes(CodeStartIdx, S1)
            If supo Then GoTo SupoErr
            AoPh = lwrite(zh, S1, 4)

            ' Byte 11 is written as 2 in the file and restored afterwards, so the in-memory buffer
            ' keeps its own value.
            k = 11
            B = MidiBuff(k)
            MidiBuff(k) = 2
            TmpStr = Space(2100)
            J = 0
            ' Only the bytes before CodeStartIdx go into the container; GetMidiOut leaves these
            ' unchanged.
            For cou = 0 To CodeStartIdx - 1
                J = J + 1
                Mid(TmpStr, J, 1) = Chr(MidiBuff(cou))
                If J >= 2048 Then
                    AoPh = lwrite(zh, TmpStr, J)
                    J = 0
                End If
                System.Windows.Forms.Application.DoEvents()
            Next cou
            AoPh = lwrite(zh, TmpStr, J)
            MidiBuff(k) = B

            ' Only the low byte of MyVmCode is stored; for example 300 is written as 44.
            B = MyVmCode Mod 256
            C = Chr(B)
            AoPh = lwrite(zh, C, 1)

            ' Up to 10000 bytes of DataName are read into a 10100-character buffer; the length
            ' test below decides whether anything after it is written.
            acoh = lopen(DataName, 0)
            S1 = Space(10100)
            acolen = lread(acoh, S1, 10000)
            lclose(acoh)
            ' Chord data must be 1 to 9999 bytes long. A failed read or a full 10000-byte read
            ' sets AcoLenErr to -1, and the error is reported after the file is closed.
            If acolen > 0 And acolen < 10000 Then
                ChunkId = "        "
                supo = LongTo4Bytes(acolen, ChunkId)
                If supo Then GoTo SupoErr
                AoPh = lwrite(zh, ChunkId, 4)

                AoPh = lwrite(zh, S1, acolen)

                Echo1Voice = Val(LblEcho(0))
                Echo2Voice = Val(LblEcho(1))
                Echo1Slider = DefInstance._CanGatEcho_0.Value
                Echo2Slider = DefInstance._CanGatEcho_1.Value
                ' Five 10-character entries from BngStyF, chosen by StyIdxF1 to StyIdxF5, each
                ' followed by one accompaniment volume byte from GlAccVol.
                C = BngStyF(StyIdxF1)
                AoPh = lwrite(zh, C, 10)
                C = Chr(GlAccVol(0))
                AoPh = lwrite(zh, C, 1)
                C = BngStyF(StyIdxF2)
                AoPh = lwrite(zh, C, 10)
                C = Chr(GlAccVol(1))
                AoPh = lwrite(zh, C, 1)
                C = BngStyF(StyIdxF3)
                AoPh = lwrite(zh, C, 10)
                C = Chr(GlAccVol(2))
                AoPh = lwrite(zh, C, 1)
                C = BngStyF(StyIdxF4)
                AoPh = lwrite(zh, C, 10)
                C = Chr(GlAccVol(3))
                AoPh = lwrite(zh, C, 1)
                C = BngStyF(StyIdxF5)
                AoPh = lwrite(zh, C, 10)
                C = Chr(GlAccVol(4))
                AoPh = lwrite(zh, C, 1)
                ' Twenty-five triples follow with J outer and k inner: program number, volume and
                ' instrument code. The code is InstM when nonzero, otherwise 10 when InstS is 1,
                ' else 0; for example InstM 0 with InstS 1 writes 10.
                For J = 0 To 4
                    For k = 0 To 4
                        If InstM(J, k) = 0 Then
                            If InstS(J, k) = 1 Then
                                InstCode = 10
                            Else
                                InstCode = 0
                            End If
                        Else
                            InstCode = InstM(J, k)
                        End If
                        C = Chr(ProgNum(J, k))
                        AoPh = lwrite(zh, C, 1)
                        C = Chr(BngVol(J, k))
                        AoPh = lwrite(zh, C, 1)
                        C = Chr(InstCode)
                        AoPh = lwrite(zh, C, 1)
                    Next k
                Next J
                ' A constant 1 precedes the style mode and the two echo voice/slider pairs.
                C = Chr(1)
                AoPh = lwrite(zh, C, 1) ' so accords
                C = Chr(StyMode)
                AoPh = lwrite(zh, C, 1)
                C = Chr(Echo1Voice)
                AoPh = lwrite(zh, C, 1)
                C = Chr(Echo1Slider)
                AoPh = lwrite(zh, C, 1)
                C = Chr(Echo2Voice)
                AoPh = lwrite(zh, C, 1)
                C = Chr(Echo2Slider)
                AoPh = lwrite(zh, C, 1)
                AcoLenErr = 0
            Else
                AcoLenErr = -1
            End If

            lclose(zh)

            ' The file is closed before reporting; the partly written file stays on disk.
            If AcoLenErr <> 0 Then GoTo AcoDataErr
        End If

        L = 0

        On Error GoTo CannotCreate
        ' A FileLen failure means the output cannot be found and is reported as a creation
        ' failure.
        L = FileLen(OutName)
        On Error GoTo 0
        ' Attribute bit 1 is read-only; only then is Save re-enabled here, while Save As always
        ' is, so after a normal save Save stays disabled.
        AttrVal = GetAttr(OutName) And 1
        If AttrVal Then
            MsgBox("File creation error: The destination file <" & OutName & "> is read only, cannot overwrite.", MsgBoxStyle.Critical )
            CmdSave.Enabled = True
        End If
        CmdSaveAs.Enabled = True
        Exit Sub

CannotCreate:
        MsgBox("Cannot save file:" & vbLf & OutName & vbLf & "Please verify Output Path Name and try again.", MsgBoxStyle.Critical )
        CmdSave.Enabled = True
        CmdSaveAs.Enabled = True
        Exit Sub

AcoDataErr:
        MsgBox("AcoDataLen Error: Cannot read chord data from file. The output not saved.", MsgBoxStyle.Critical )
        CmdSave.Enabled = True
        CmdSaveAs.Enabled = True
        Exit Sub

SupoErr:
        lclose(zh)
        MsgBox("Fatal Error returned from Long-To-4Bytes()", MsgBoxStyle.Critical )
        CmdSave.Enabled = True
        CmdSaveAs.Enabled = True
    End Sub
	''' <summary>
	''' Returns -1 on success and 0 when busy, when KqName is missing, or when fewer than two
	''' markers are found.
	''' </summary>
	Private Function GetMidiOut() As Short
		Dim a, B, C, D, E As Byte
		Dim s1 As String
		Dim cou As Integer
		Dim khvd As Integer
		Dim ReadCount As Short
        Dim rc, x, y, z As Short

        ' IsBusy3 blocks re-entry; every later exit path clears it.
        If IsBusy3 Then
            GetMidiOut = 0 ' In Busy
            Exit Function
        End If
		
		IsBusy3 = True
		
		On Error GoTo SaveErr2
		MidiBuffSize = FileLen(KqName)
		On Error GoTo 0
		' ReDim gives indices 0 to MidiBuffSize, one slot more than the file length.
		ReDim MidiBuff(MidiBuffSize)
		
		cou = 0
		khvd = lopen(KqName, 0)
		' Reads 50 bytes at a time; a short read, including 0 at end of file, ends the loop.
		Do 
			s1 = Space(50)
			ReadCount = lread(khvd, s1, 50)
			For x = 1 To ReadCount
				MidiBuff(cou) = Asc(Mid(s1, x, 1))
				cou = cou + 1
			Next x
		Loop Until ReadCount <> 50
		lclose(khvd)
		
		cou = 0
		z = 0
		y = 0
		' 00 FF 2F 00 is a zero delta time followed by the MIDI end-of-track meta event; the first
		' match is skipped and the second sets CodeStartIdx just after it. The last window checked
		' starts at MidiBuffSize-4.
		Do While True
			If cou + 3 >= MidiBuffSize Then Exit Do
			a = MidiBuff(cou + 0)
			B = MidiBuff(cou + 1)
			C = MidiBuff(cou + 2)
			D = MidiBuff(cou + 3)
			If a = 0 And B = 255 And C = 47 And D = 0 Then
				z = z + 1
				If z = 2 Then
					' y is a Short, so True stores -1 and the test below treats any nonzero value
					' as found.
					y = True
					CodeStartIdx = cou + 4
					Exit Do
				End If
			End If
			cou = cou + 1
		Loop 
		
		If Not y Then
			GetMidiOut = 0
			IsBusy3 = 0
			Exit Function
		End If
		
		cou = CodeStartIdx
		' E starts at 1 and is raised before use, so the first byte gets 2, the next 3, and from
		' the 254th byte on it stays 255. With MyVcCode 10, a first byte of 250 becomes (250+10+2)
		' Mod 256 = 6; adding 256 until non-negative handles a negative MyVcCode.
		E = 1
        Do While cou < MidiBuffSize
            If E < 255 Then E = E + 1
            rc = MidiBuff(cou) + MyVcCode + E
            Do While rc < 0
                rc = rc + 256
            Loop
            D = rc Mod 256
            MidiBuff(cou) = D
            cou = cou + 1
        Loop


        GetMidiOut = True
		IsBusy3 = False
		Exit Function
		
SaveErr2:  ' No mo output file
		GetMidiOut = 0
		IsBusy3 = False
	End Function
	
	''' <summary>
	''' Turns the note name in column 2 (OffSet 0) or column 3 (any other OffSet) of the current
	''' FrmChord grid row into an index. A to G map to 0–6, then doubled plus one, minus one for a
	''' following "b": "Bb" gives 2 and "C" gives 5. Returns 0 when MsDataIsBusy or LstTemp is
	''' empty, and -1 for any other first character.
	''' </summary>
	Private Function GetHaIdx(ByVal OffSet As Short) As Short
		Dim NoteNam As String
		Dim NoteNameRead As String
		Dim MNo As Short
		
		If MsDataIsBusy Then
			GetHaIdx = 0
			Exit Function
		End If
		
		If FrmChord.DefInstance.LstTemp.Items.Count = 0 Then
			GetHaIdx = 0
			Exit Function
		End If
		
		Dim zr As Short
		zr = FrmChord.DefInstance.MSFlexGrid1.Row
		If OffSet = 0 Then
            NoteNameRead = FrmChord.DefInstance.MSFlexGrid1.get_TextArray(FrmChord.DefInstance.faIndex(zr, 2))
		Else
            NoteNameRead = FrmChord.DefInstance.MSFlexGrid1.get_TextArray(FrmChord.DefInstance.faIndex(zr, 3))
		End If
		NoteNam = Microsoft.VisualBasic.Left(NoteNameRead, 1)
		Select Case NoteNam
			Case "A"
				MNo = 0
			Case "B"
				MNo = 1
			Case "C"
				MNo = 2
			Case "D"
				MNo = 3
			Case "E"
				MNo = 4
			Case "F"
				MNo = 5
			Case "G"
				MNo = 6
			Case Else
				MNo = -1
		End Select
		If MNo < 0 Then
			GetHaIdx = MNo
			Exit Function
		End If
		
		MNo = MNo + MNo + 1
		NoteNam = Mid(NoteNameRead, 2, 1)
		If NoteNam = "b" Then
			MNo = MNo - 1
		End If
		
		GetHaIdx = MNo
	End Function
	
	''' <summary>
	''' SetNotesOff uses hMidiOutT(0), so it must run before that handle is closed.
	''' </summary>
	Private Sub SendAllNoteOffAndCloseMidiDevices()
        SetNotesOff()
        midiOutClose(hMidiOutT(0))

        MMControl1.Command = "Close"

        SwOfPlLed() ' Off Play Led
    End Sub
	
	''' <summary>
	''' Deletes temporary files by pattern from the current directory; Resume Next lets each Kill
	''' run even when an earlier pattern matches nothing.
	''' </summary>
	Private Sub XoaTempFiles()
        On Error Resume Next
        Kill("*.err")
        Kill("*.aco")
        Kill("*.msg")
        Kill("*.bin")
        Kill("*.dat")
        Kill("*.sti")
        Kill(KqName2)
    End Sub
	
	''' <summary>
	''' Closes each helper form's default instance, with the main form last.
	''' </summary>
	Private Sub CloseAllForms()
		FrmOpt1.DefInstance.Close()
		FrmOpt2.DefInstance.Close()
		FrmOpt3.DefInstance.Close()
		FrmTaoAc.DefInstance.Close()
		FrmSections.DefInstance.Close()
		FrmSaveSetting.DefInstance.Close()
		FrmInstList.DefInstance.Close()
		FrmGetML.DefInstance.Close()
		FrmDrFill.DefInstance.Close()
		FrmConnect.DefInstance.Close()
		FrmAbout.DefInstance.Close()
		FrmKeys.DefInstance.Close()
		FrmChord.DefInstance.Close()
		DefInstance.Close()
	End Sub
	
	''' <summary>
	''' Hides the window first, then stops sound, removes temporary files, reports a failed online
	''' ID request when GlGetIDErr is set, closes all forms and ends the process.
	''' </summary>
	Public Sub CmdExitClick()
		DefInstance.Hide()
		
		SendAllNoteOffAndCloseMidiDevices()
		XoaTempFiles()
		
		LblInName.Text = ""
        If GlGetIDErr <> 0 Then
            SwOfPlLed()
            LblInName.Text = "Cannot connect to the server."
            MsgBox("Error while trying to get ID online. Please retry later.", MsgBoxStyle.Critical )
        End If

        CloseAllForms()
        End
	End Sub
	
	''' <summary>
	''' midiOutShortMsg takes the status in the low byte and the first data byte above it, so
	''' &amp;H7BB1 is Control Change on channel index 1 with controller 123, All Notes Off; the loop
	''' covers indices 1 to 4 and &amp;H7BB9 adds index 9.
	''' </summary>
	Private Sub SetNotesOff()
		Dim TrackC As Byte
		Dim msg As Integer
		Dim rc As Integer
        For TrackC = 1 To 4
            msg = &H7BB0 + TrackC
            rc = midiOutShortMsg(hMidiOutT(0), msg)
        Next TrackC
        msg = &H7BB9
        rc = midiOutShortMsg(hMidiOutT(0), msg)
	End Sub
	
	''' <summary>
	''' Sums the character codes of MyInStr, then subtracts 256 until the total is below 65536;
	''' splitting into Ln1 and Ln2 and recombining leaves the value unchanged. For example a sum of
	''' 65600 returns 65344.
	''' </summary>
	Function TinhAc(ByRef MyInStr As String) As Integer
		Dim lenStr, i As Short
		Dim ln, Ln1, Ln2 As Integer
		
		lenStr = Len(MyInStr)
		ln = 0
        For i = 1 To lenStr
            ln = ln + Asc(Mid(MyInStr, i, 1))
        Next i

        Do While ln >= 65536
			ln = ln - 256
		Loop 
		Ln1 = ln \ 256
		Ln2 = ln Mod 256
		
		ln = Ln1 * 256 + Ln2
		TinhAc = ln
	End Function
End Class
