' Holds helper routines for the main form: path and string utilities, a reversible character
' shift, playback control through the MCI control and its LED labels, and follow-up routines that
' check an error message file before loading chord data, restoring style settings or building
' output. Work passes through shared form and global state, such as style indices, loaded flags,
' LED state and registry values under MyAppStr, rather than through parameters. TiepGetNote can
' call TiepMakeAco, and both rely on GetErrMsgLMC to decide whether to go on. SaveUserSetting
' stores the first section's style file name, and SetStyIdxFStyIdx reads it back.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class FrmMain
	Inherits System.Windows.Forms.Form
	
	
	Private Sub AddDirSep(ByRef strPathName As String)
		' Appends gstrSEP_DIR only when the trimmed path ends with neither separator. Trailing
		' spaces are dropped before appending, but leading spaces are kept, so "C:\Music " becomes
		' "C:\Music\".
		If VB.Right(VB.Trim(strPathName), Len(gstrSEP_DIRALT)) <> gstrSEP_DIRALT And VB.Right(VB.Trim(strPathName), Len(gstrSEP_DIR)) <> gstrSEP_DIR Then
			strPathName = VB.RTrim(strPathName) & gstrSEP_DIR
		End If
	End Sub
	
	
	Private Function StripTerminator(ByVal strString As String) As String
		Dim intZeroPos As Short
		
		' InStr finds the first null character, so anything after it is dropped even if more text
		' follows.
		intZeroPos = InStr(strString, vbNullChar)
		If intZeroPos > 0 Then
			StripTerminator = VB.Left(strString, intZeroPos - 1)
		Else
			StripTerminator = strString
		End If
	End Function
	
	
	Public Function ConvertCh(ByRef InCh As String) As String
		
		Dim iVal As Short
		' VB.Asc raises an error on an empty string, so callers must pass at least one character;
		' ConvertStr only passes single characters.
		iVal = VB.Asc(InCh)
		' Codes 48 to 255 shift down by 16 to 32 to 239, and codes 32 to 47 wrap up by 208 to 240
		' to 255. For example "A" (65) becomes "1" (49). Codes below 32 pass through unchanged.
		If (iVal >= 48) And (iVal <= 255) Then
			ConvertCh = VB.Chr(iVal - &H10S)
		ElseIf (iVal >= 32) And (iVal <= 47) Then 
			ConvertCh = VB.Chr(iVal + &HD0S)
		Else
			ConvertCh = InCh
		End If
	End Function
	
	Public Function ConvertCh1(ByRef InCh As String) As String
		
		Dim iVal As Short
		iVal = VB.Asc(InCh)
		' Inverse of ConvertCh over codes 32 to 255: 32 to 239 shift up by 16 and 240 to 255 wrap
		' down by 208, so "1" (49) returns to "A" (65).
		If (iVal >= 32) And (iVal <= 239) Then
			ConvertCh1 = VB.Chr(iVal + &H10S)
		ElseIf (iVal >= 240) And (iVal <= 255) Then 
			ConvertCh1 = VB.Chr(iVal - &HD0S)
		Else
			ConvertCh1 = InCh
		End If
	End Function
	
	''' <summary>
	''' Rewrites InputStr in place one character at a time. Mode 0 applies ConvertCh, and any other
	''' value applies ConvertCh1, so running mode 0 and then mode 1 restores text whose codes are 32
	''' to 255.
	''' </summary>
	Public Sub ConvertStr(ByRef InputStr As String, ByVal Mode As Short)
		Dim j As Integer
		Dim CurCh As String
		Dim [iN] As Integer
		
		[iN] = Len(InputStr)
        For j = 1 To [iN]
            CurCh = Mid(InputStr, j, 1)
            If (Mode = 0) Then
                Mid(InputStr, j, 1) = ConvertCh(CurCh)
            Else
                Mid(InputStr, j, 1) = ConvertCh1(CurCh)
            End If
        Next j
	End Sub

	Private Sub SwOnRithmLed(ByVal CurTics As Integer)
		Dim LedIdx As Integer
		
		' Guards against division by zero and modulo zero in the index calculation below.
		If TicPerLed <= 0 Then Exit Sub
		If SoLed <= 0 Then Exit Sub
		
		' Picks the LED for the current beat. For example, with TicPerLed 120, SoLed 4 and CurTics
		' 600, 600 \ 120 = 5, and 5 Mod 4 = 1, so LED 1 lights.
		LedIdx = (CurTics \ TicPerLed) Mod SoLed
		' Colours change only when the index moves, and OldLedIdx remembers which label to switch
		' off. Only indices 0 to 5 have labels, so a larger SoLed leaves higher indices unlit.
		If LedIdx <> OldLedIdx Then ' turn off old led
			Select Case OldLedIdx
				Case 0
					_LblLed_0.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
				Case 1
					_LblLed_1.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
				Case 2
					_LblLed_2.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
				Case 3
					_LblLed_3.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
				Case 4
					_LblLed_4.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
				Case 5
					_LblLed_5.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
			End Select
			
			' turn on  new led
			Select Case LedIdx
				Case 0
					_LblLed_0.BackColor = System.Drawing.ColorTranslator.FromOle(LedOnColor(LedIdx))
				Case 1
					_LblLed_1.BackColor = System.Drawing.ColorTranslator.FromOle(LedOnColor(LedIdx))
				Case 2
					_LblLed_2.BackColor = System.Drawing.ColorTranslator.FromOle(LedOnColor(LedIdx))
				Case 3
					_LblLed_3.BackColor = System.Drawing.ColorTranslator.FromOle(LedOnColor(LedIdx))
				Case 4
					_LblLed_4.BackColor = System.Drawing.ColorTranslator.FromOle(LedOnColor(LedIdx))
				Case 5
					_LblLed_5.BackColor = System.Drawing.ColorTranslator.FromOle(LedOnColor(LedIdx))
			End Select
			OldLedIdx = LedIdx
		End If
	End Sub
	
	Public Sub PlayMCI1(ByVal StartPos As Integer)
		' A DeviceID of 0 is treated as an unopened device. Playback is refused and the play state
		' is cleared.
		If MMControl1.DeviceID = 0 Then
			Dim sMsg As String
			sMsg = "The MIDI device is not opened." & vbLf
			sMsg = sMsg & "Please click <3.Make Output> to try again."
			MsgBox(sMsg, MsgBoxStyle.Critical)
			LblInName.Text = ""
			Playing = 0
			
			Exit Sub
		End If
		
		'for testing
		MMControl1.UpdateInterval = 0
		' Always starts a play from position 0 first. A positive StartPos then issues a second
		' Play from that position.
		MMControl1.From = 0
		MMControl1.Command = "Play"
		If StartPos > 0 Then
			MMControl1.From = StartPos
			MMControl1.Command = "Play"
		End If
		
		SetMCIButtons(1)
		SwOnPlLed()
		' The update interval was zeroed before the Play commands and is restored only after the
		' buttons and LED timer are set.
		MMControl1.UpdateInterval = MM1Interval
		LblInName.Text = LoadName
		Playing = True
	End Sub

	Private Function SetStyIdxFStyIdx() As String
		Dim GetRegName As String
		Dim sStyName As String
		Dim i As Short
		
		' Reads the style file name that SaveUserSetting stores under RegStFName/StFName.
		GetRegName = VB.GetSetting(MyAppStr, "RegStFName", "StFName", "")
		
		If (GetRegName <> "") Then
			GetRegName = UCase(GetRegName)
			
			' The match against BngStyF ignores case. StyIdxF1 stays -1 when nothing matches,
			' which sends control to the fallback below.
			StyIdxF1 = - 1
            For i = 0 To SoStysLoaded - 1
                If (GetRegName = UCase(BngStyF(i))) Then
                    StyIdxF1 = i
                    Exit For
                End If
            Next i
			
            If (StyIdxF1 <> -1) Then
                ' Converts the matched file entry to its style name in BngSty, then looks that
                ' name up in the FrmSections style list to get StyIdx. This loop assumes LstStyIdx
                ' holds at least SoStysLoaded items.
                sStyName = BngSty(StyIdxF1)
                StyIdx = -1
                For i = 0 To SoStysLoaded - 1
                    If (sStyName = FrmSections.DefInstance.LstStyIdx.Items(i)) Then
                        StyIdx = i
                        Exit For
                    End If
                Next i

                If (StyIdx <> -1) Then
                    ' Rebuilds the five section rows with the same style, each index formatted as
                    ' four digits, e.g. 7 becomes "0007". All five section indices are then set to
                    ' StyIdxF1.
                    FrmSections.DefInstance.LstSectIdx.Items.Clear()
                    FrmSections.DefInstance.LstSectStyles.Items.Clear()

                    FrmSections.DefInstance.LstSectIdx.Items.Add(VB.Format(StyIdx, "0000"))
                    FrmSections.DefInstance.LstSectStyles.Items.Add(sStyName)
                    FrmSections.DefInstance.LstSectIdx.Items.Add(VB.Format(StyIdx, "0000"))
                    FrmSections.DefInstance.LstSectStyles.Items.Add(sStyName)
                    FrmSections.DefInstance.LstSectIdx.Items.Add(VB.Format(StyIdx, "0000"))
                    FrmSections.DefInstance.LstSectStyles.Items.Add(sStyName)
                    FrmSections.DefInstance.LstSectIdx.Items.Add(VB.Format(StyIdx, "0000"))
                    FrmSections.DefInstance.LstSectStyles.Items.Add(sStyName)
                    FrmSections.DefInstance.LstSectIdx.Items.Add(VB.Format(StyIdx, "0000"))
                    FrmSections.DefInstance.LstSectStyles.Items.Add(sStyName)

                    StyIdxF2 = StyIdxF1
                    StyIdxF3 = StyIdxF1
                    StyIdxF4 = StyIdxF1
                    StyIdxF5 = StyIdxF1

                    SetStyIdxFStyIdx = sStyName
                    Exit Function
                End If
            End If
		End If
		
		'something wrong
		StyIdxF1 = 0
		' Fallback when there is no saved name or the lookup fails: uses the first loaded style
		' for all five sections.
		sStyName = BngSty(0)
		StyIdx = -1
        For i = 0 To SoStysLoaded - 1
            If (sStyName = FrmSections.DefInstance.LstStyIdx.Items(i)) Then
                StyIdx = i
                Exit For
            End If
        Next i

		If (StyIdx = -1) Then
			' If even the first style is missing from the list, the program ends after the
			' message.
			MsgBox("Fatal Error: StyName <" & sStyName & "> not found in the list.", MsgBoxStyle.Critical)
			End
		End If
		FrmSections.DefInstance.LstSectIdx.Items.Clear()
		FrmSections.DefInstance.LstSectStyles.Items.Clear()

        FrmSections.DefInstance.LstSectIdx.Items.Add(VB.Format(StyIdx, "0000"))
        FrmSections.DefInstance.LstSectStyles.Items.Add(sStyName)
        FrmSections.DefInstance.LstSectIdx.Items.Add(VB.Format(StyIdx, "0000"))
        FrmSections.DefInstance.LstSectStyles.Items.Add(sStyName)
        FrmSections.DefInstance.LstSectIdx.Items.Add(VB.Format(StyIdx, "0000"))
        FrmSections.DefInstance.LstSectStyles.Items.Add(sStyName)
        FrmSections.DefInstance.LstSectIdx.Items.Add(VB.Format(StyIdx, "0000"))
        FrmSections.DefInstance.LstSectStyles.Items.Add(sStyName)
        FrmSections.DefInstance.LstSectIdx.Items.Add(VB.Format(StyIdx, "0000"))
        FrmSections.DefInstance.LstSectStyles.Items.Add(sStyName)

        StyIdxF2 = StyIdxF1
		StyIdxF3 = StyIdxF1
		StyIdxF4 = StyIdxF1
		StyIdxF5 = StyIdxF1
		SetStyIdxFStyIdx = sStyName
	End Function
	
	Public Sub TryToPause()
		' Runs the control's stop-click handler directly, then sends Stop, so pausing follows the
		' same path as the user pressing Stop. Unlike TryToStop, it leaves Playing and the
		' position slider unchanged.
		MMControl1_StopClick(MMControl1, New AxMCI.DmciEvents_StopClickEvent(0))
		MMControl1.Command = "Stop"
		SwOfPlLed()
		LblInName.Text = "Paused"
	End Sub
	
	Public Sub TryToPlay()
		' The enabled state of the output position slider is used as the sign that the output
		' device is open.
		If Not _CanGatOut_1.Enabled Then
			Dim sMsg As String
			sMsg = "The Output MIDI Device is not opened." & vbLf
			If Testing Then
				sMsg = sMsg & "Click <Stop Testing Input>, "
			End If
			sMsg = sMsg & "Click <Test Out>, then try again."
			MsgBox(sMsg, MsgBoxStyle.Information)
			Exit Sub
		End If
		
		' Playback is requested only when the slider has a range, that is, when there is output to
		' play.
		If _CanGatOut_1.Maximum > 0 Then
			MMControl1_PlayClick(MMControl1, New AxMCI.DmciEvents_PlayClickEvent(0))
		End If
	End Sub
	
	Public Sub TryToStop()
		MMControl1_StopClick(MMControl1, New AxMCI.DmciEvents_StopClickEvent(0))
		MMControl1.Command = "Stop"
		SwOfPlLed()
		Playing = 0
		' Resets the position slider to the start only when it is enabled.
		If _CanGatOut_1.Enabled Then _CanGatOut_1.Value = 0
		LblInName.Text = "Stoped"
	End Sub
	
	Private Sub TiepGetNote(ByVal CoLoi As Short)
		Dim ToiRoi As Integer
		Dim CoLoiRoi As Integer
		Dim Result As Integer
		
		ToiRoi = 0
		CoLoiRoi = 0
		
		' Only when CoLoi is set is the error file read. A result of 2 means a "!" message on a
		' first load, and any other nonzero result stops normal loading.
		If CoLoi Then
			CoLoiRoi = GetErrMsgLMC("Error1.msg", 1)
		End If
		IsReLoad = 0
		
		If CoLoiRoi = 0 Then
			' A SetMusicType result of 0 is treated as failure.
			Result = SetMusicType()
			If Result = 0 Then ToiRoi = 1
		Else
			ToiRoi = 1
		End If
		
		If ToiRoi = 1 Then
			LoadName = ""
			LblInName.Text = ""
			' On failure, only result 2 opens the MIDI view, with NeedToConvertML set to -1 just
			' for that call.
			If Not (CoLoiRoi = 2) Then
			Else
				NeedToConvertML =  - 1
				CmdMidiView_Click()
				NeedToConvertML = 0
			End If
		Else
			If IsAutoMusic Then
				LoadName = sAutoMusicType
			Else
				LoadName = TxtInName.Text
				LoadName = GetNameWithoutPath(LoadName)
			End If
			
			If ToiRoi = 0 Then Ok1 = 1
			
			' When MUs data is loaded, the chord list is restored through TiepMakeAco. Style
			' settings are restored once, guarded by MUsDataSetLoaded.
			If MUsLoaded Then
				LblInName.Text = "Restore Chord Data List..."
				TiepMakeAco(0)
				FrmChord.DefInstance.CmdSaveUsr.Enabled = False
				If MUsLoaded Then
					FrmChord.DefInstance.MSFlexGrid1.ForeColor = System.Drawing.ColorTranslator.FromOle(ListSavedOkColor)
					If Not MUsDataSetLoaded Then
						MUsDataSetLoaded =  - 1
						LblInName.Text = "Restore Style Settings..."
						FrmSaveSetting.DefInstance.LoadStySetting(MUsDataSet, MUsDataSet)
						LblInName.Text = "MUs-Data load completed."
                        ShowViewStyName()
					End If
				End If
			End If
		End If
	End Sub
	
	''' <summary>
	''' The view label shows the style of the section on screen (GlSectNo).
	''' </summary>
	Public Sub ShowViewStyName()
        ' Values of GlSectNo outside 0 to 4 leave the label as it was.
        If GlSectNo = 0 Then
            LblViewStyName.Text = _LblStyle_0.Text
        ElseIf GlSectNo = 1 Then
            LblViewStyName.Text = _LblStyle_1.Text
        ElseIf GlSectNo = 2 Then
            LblViewStyName.Text = _LblStyle_2.Text
        ElseIf GlSectNo = 3 Then
            LblViewStyName.Text = _LblStyle_3.Text
        ElseIf GlSectNo = 4 Then
            LblViewStyName.Text = _LblStyle_4.Text
        End If
	End Sub

	Private Function GetErrMsgLMC(ByRef MsgName As String, ByRef PrgID As Short) As Short
		Dim Av As String
        Dim hFile As Integer
        Dim Kq As Integer
        Dim ToiRoi As Short
		
		' Reads up to 120 bytes of the message file into a 128-space buffer and keeps only the
		' bytes actually read.
		hFile = lopen(MsgName, 0)
		Av = Space(128)
		Kq = lread(hFile, Av, 120)
        Call lclose(hFile)

        ' The function returns ToiRoi: 2 when PrgID is 1, the message starts with "!" and IsReLoad
        ' is not set, and 1 in every other case. The message box is shown in every case except
        ' that first one.
        ToiRoi = 1
        GetErrMsgLMC = 0
		If Kq <= 0 Then
			MsgBox("There is an unexpected error returned.", MsgBoxStyle.Critical)
			GetErrMsgLMC = - 1
		Else
			Av = VB.Left(Av, Kq)
			If PrgID = 1 Then
				If VB.Left(Av, 1) = "!" Then
					If Not IsReLoad Then
						ToiRoi = 2
					Else
						MsgBox(Av, MsgBoxStyle.Critical)
						GetErrMsgLMC = - 1
					End If
				Else
					MsgBox(Av, MsgBoxStyle.Critical)
					GetErrMsgLMC = - 1
				End If
			Else
				MsgBox(Av, MsgBoxStyle.Critical)
				GetErrMsgLMC = - 1
			End If
		End If
		
		GetErrMsgLMC = ToiRoi
		
	End Function
	
	Private Sub TiepMakeAco(ByVal CoLoi As Short)
		
		Dim ToiRoi As Short
		Dim CoLoiRoi As Integer
		Dim Result As Short
		Dim sTimed As String
		Dim sErrCode As String = "NoErrorCode. "
		Dim sMsg As String
		
		
		ToiRoi = 0
		
		CoLoiRoi = 0
		
		If CoLoi Then
			' Any result of 1 from the error file, or a zero MyVmCode, blocks the chord load.
			CoLoiRoi = GetErrMsgLMC(ErrPathName2, 2)
		End If
		
		If CoLoiRoi = 1 Then ToiRoi = 1
		
		If MyVmCode = 0 Then
			ToiRoi = 1
			MsgBox("Fatal Error: MyVmCode = 0", MsgBoxStyle.Critical)
		End If
		
		If ToiRoi = 0 Then
			Ok2 = 1
			AutoMakeChord =  - 1
			MsDataIsBusy = True
			' MsDataIsBusy is true only around the DoCmdLoad call. A false result jumps to Loi2,
			' which clears Ok2 and MUsLoaded.
			Result = FrmChord.DefInstance.DoCmdLoad(0)
			MsDataIsBusy = False
			If Not Result Then
				sErrCode = "Load false. "
				GoTo Loi2
			End If
			' DaBaoChord makes this font notice appear only once.
			If Not FixSysFontOk AndAlso Not DaBaoChord Then
				DaBaoChord =  - 1
				sMsg = "FixedSys font not installed on your system. Editing Chord List disabled. "
				sMsg = sMsg & "Please use Windows Control Panel to install this font."
				MsgBox(sMsg, MsgBoxStyle.Information)
			End If
		Else
			Ok2 = 0
		End If
		
		' When none of the three license flags is set, the count stored under RegMakeCnt decides
		' visibility. Above 30, the chord list LstHa is hidden. The "00" default gives 0, so a
		' missing value keeps the list visible.
		If Not LicenOk And Not ServerOk And Not YearOk Then
			sTimed = VB.GetSetting(MyAppStr, "RegMakeCnt", "Cnt", "00")
			Dim iTest As Short
			iTest = Val(sTimed)
			If iTest > 30 Then
				LstHa.Visible = False
				NotShowChords = True
			End If
		Else
			LstHa.Visible = True
			NotShowChords = False
		End If
		
		' DaBamProceed makes sure the sections dialog's OK handler is run only once.
		If Not DaBamProceed Then
			DaBamProceed =  - 1
			FrmSections.DefInstance.CmdOk_Click(FrmSections.DefInstance.CmdOk, New System.EventArgs())
		End If
		
		Exit Sub
		
Loi2: 
		ToiRoi = 1
		MsgBox(sErrCode & "Invalid Chord Data. You may have an incorrect version of MakeAco.exe installed.", MsgBoxStyle.Critical)
		LblInName.Text = ""
		
		Ok2 = 0
		MUsLoaded = 0
		
	End Sub
	
	Private Function TiepCompose(ByVal CoLoi As Short) As Short
		
        Dim CoLoiRoi As Integer
		Dim OutPutIsOK As Short
		
		' OutPutIsOK keeps its default of 0 unless the error file check passes and MyVcCode is
		' positive, so either failure leads to the error branch below and a return of 0.
		If CoLoi Then
			CoLoiRoi = GetErrMsgLMC(ErrPathName3, 3)
		Else
			CoLoiRoi = 0
		End If
		
		If CoLoiRoi = 0 Then
			If MyVcCode > 0 Then
				OutPutIsOK = GetMidiOut()
			End If
		End If
		
		If ExeBiSua Then
			MsgBox("Fatal Error while making output.", MsgBoxStyle.Critical)
			End
		End If
		
		If OutPutIsOK Then
			OutPutOk = -1
		Else
			LblInName.Text = "Error while making output."
			TiepCompose = 0
			Exit Function
		End If
		
        ' Errors are ignored while the temporary files are deleted, so a missing file does not
        ' stop the routine.
        On Error Resume Next
        Kill(KqName)
        Kill("Temp.dat")
        On Error GoTo 0

        ' Records the style chosen for each of the five sections before the compose parameters are
        ' set.
        BngStyMadeName(0) = Sect1StySele
        BngStyMadeName(1) = Sect2StySele
        BngStyMadeName(2) = Sect3StySele
        BngStyMadeName(3) = Sect4StySele
        BngStyMadeName(4) = Sect5StySele

        SetCompPara()

		If UserStyleLoad <> "" Then
			LblSwPoints.Text = UserStyleLoad
		Else
			LblSwPoints.Text = "Style switch points"
		End If
		
		TiepCompose =  - 1

	End Function
	
	Private Function ReturnTrue() As Short
		Dim dTrue As Integer
		Dim dFalse As Integer
		Dim d As Integer
		
		' Sin(2) is about 0.909 and rounds to 1 when stored in an Integer. Every branch below
		' returns -1, so the result is always -1.
		dTrue = System.Math.Sin(2)
		dFalse = System.Math.Sin(dTrue)
		d = System.Math.Sin(dFalse)
		
		TxtOutName.Text = ""
		
		If dTrue > 0 Then
			ReturnTrue =  - 1
		ElseIf dTrue < 0 Then 
			ReturnTrue =  - 1
		ElseIf dTrue = 0 Then 
			ReturnTrue =  - 1
		End If
	End Function
	
	Private Function ReturnFalse(ByVal CanXoa As Short) As Short
		Dim dTrue As Integer
		Dim dFalse As Integer
		Dim d As Integer
		
		dTrue = System.Math.Sin(2)
		dFalse = System.Math.Sin(dTrue)
		d = System.Math.Sin(dFalse)
		
		
        ' A nonzero CanXoa resets the stored pass string to "0". Every branch returns 0.
        If (CanXoa <> 0) Then VB.SaveSetting(MyAppStr, "RegPassStr", "StrPassStr", "0")

		If dTrue > 0 Then
			ReturnFalse = 0
		ElseIf dTrue < 0 Then 
			ReturnFalse = 0
		ElseIf dTrue = 0 Then 
			ReturnFalse = 0
		End If
	End Function
	
	Private Sub TestGlPassStr(ByVal SoSerial As String)
		Dim sPcStr As String
		Dim TempStr As String
		
		If Not NeedToRegister Then
            LicenOk = ReturnFalse(0)
			Exit Sub
		End If
		
		TempStr = SoSerial
        ' Only TempStr gets the mode 1 shift, and it is what is saved as StrPc. The unshifted
        ' serial is what goes to TinhAc2.
        DefInstance.ConvertStr(TempStr, 1)
		sPcStr = SoSerial
		
		ICallTinhAc2 =  - 1
		TimerCr2.Enabled = True
        GlKqVal = FrmConnect.DefInstance.TinhAc2(sPcStr)

        ' The computed value is padded to ten digits, e.g. 12345 becomes "0000012345", and then
        ' compared byte for byte with GlPassStr.
        GlKqStr = VB.Format(GlKqVal, "0000000000")

		' StrComp returns nonzero when the strings differ, so this branch handles a mismatch.
		If StrComp(GlKqStr, GlPassStr, CompareMethod.Binary) Then
			If Not NeedToRegister Then
				LicenOk = ReturnFalse(0)
			Else
				LicenOk = ReturnFalse( - 1)
			End If
		Else
			If Not NeedToRegister Then
				LicenOk = ReturnFalse(0)
			Else
				' On a match, the registry values are stored and the usage count under RegMakeCnt
				' is reset to "0", which is the counter checked in TiepMakeAco.
				VB.SaveSetting(MyAppStr, "RegPcStr", "StrPc", TempStr)
				VB.SaveSetting(MyAppStr, "RegSNStr", "StrSNO", ThisSNo)
				VB.SaveSetting(MyAppStr, "RegPassStr", "StrPassStr", "0")
				VB.SaveSetting(MyAppStr, "RegMakeCnt", "Cnt", "0")
				LicenOk = ReturnTrue()
			End If
		End If
	End Sub
	
	Public Sub SwOfPlLed()
		TimerOnLine.Enabled = False
		' Turns off the LED timer and greys the play sign and the five style LEDs. SwOnPlLed only
		' restarts the timer.
		ImgPlSign0.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0C0C0)
		_LblStyLeds_0.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
		_LblStyLeds_1.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
		_LblStyLeds_2.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
		_LblStyLeds_3.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
		_LblStyLeds_4.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
    End Sub

	Public Sub SwOnPlLed()
		TimerOnLine.Enabled = True
	End Sub

	Private Sub ResetVolumes(ByVal nSecNo As Short)
        ' handles 5 sliders for group enabled with nSecNo
        BngVol(nSecNo, 0) = 0
        _CanGatVol_0.Value = 0
        BngVol(nSecNo, 1) = 0
        _CanGatVol_1.Value = 0
        BngVol(nSecNo, 2) = 0
        _CanGatVol_2.Value = 0
        BngVol(nSecNo, 3) = 0
        _CanGatVol_3.Value = 0
        BngVol(nSecNo, 4) = 0
        _CanGatVol_4.Value = 0

        ' handles 1 slider not for group
        BngVol(nSecNo, 5) = 80
        GlAccVol(nSecNo) = 80
        _CanGatVol_5.Value = 80
    End Sub
	
	Private Sub ResetModes(ByVal nSecNo As Short)
        Dim i As Short

        For i = 0 To 4
            ' Copies the default modes and settings for the section before updating the labels and
            ' the sustain display.
            InstM(nSecNo, i) = InstDefM(nSecNo, i)
            InstS(nSecNo, i) = InstDefS(nSecNo, i)
        Next i

        _LblInstM_0.Text = CStr(InstDefM(nSecNo, 0))
        _LblInstM_1.Text = CStr(InstDefM(nSecNo, 1))
        _LblInstM_2.Text = CStr(InstDefM(nSecNo, 2))
        _LblInstM_3.Text = CStr(InstDefM(nSecNo, 3))
        _LblInstM_4.Text = CStr(InstDefM(nSecNo, 4))

        DisplaySusSetting(nSecNo)

    End Sub
	
	Private Sub ResetInstruments(ByVal nSecNo As Short)
        Dim i As Short
        ' handles 5 prog for group enabled with nSecNo
        For i = 0 To 4
            ProgNum(nSecNo, i) = 0
        Next i
        _LblProgNum_0.Text = "0"
        _LblProgNum_1.Text = "0"
        _LblProgNum_2.Text = "0"
        _LblProgNum_3.Text = "0"
        _LblProgNum_4.Text = "0"
    End Sub
	
    Public Sub SaveUserSetting()
        Dim sEchV1 As String
        Dim sEchV2 As String

        ' Stores echo and level values under RegPcStr, with the accompaniment volume fixed at
        ' "080", which matches ResetVolumes.
        Dim sEcho1 As String = LblEcho(0)
        Dim sEcho2 As String = LblEcho(1)
        sEchV1 = LblBackLevel(0)
        sEchV2 = LblBackLevel(1)
        Dim sAccV As String = "080"
        Dim sSIdx As String = CStr(nSectLenIdx)

        VB.SaveSetting(MyAppStr, "RegPcStr", "Echo1", sEcho1)
        VB.SaveSetting(MyAppStr, "RegPcStr", "Echo2", sEcho2)
        VB.SaveSetting(MyAppStr, "RegPcStr", "EchV1", sEchV1)
        VB.SaveSetting(MyAppStr, "RegPcStr", "EchV2", sEchV2)
        VB.SaveSetting(MyAppStr, "RegPcStr", "sAccV", sAccV)
        VB.SaveSetting(MyAppStr, "RegPcStr", "sSIdx", sSIdx)

        ' Saves the first section's style file name, which SetStyIdxFStyIdx reads back at start.
        Dim kq As String = BngStyF(StyIdxF1)
        VB.SaveSetting(MyAppStr, "RegStFName", "StFName", kq)

    End Sub
	
	Public Function GetNameWithoutPath(ByVal sPathName As String) As String
		Dim i As Short
		Dim StrTest As String
		Dim PrgName As String
		Dim NameLen As Short
		
		For i = Len(sPathName) To 1 Step - 1
			StrTest = Mid(sPathName, i, 1)
            ' The loop stops at the last ":", "\" or "/" (Mono's paths), or at the first character.
            If (StrTest = ":") Or (StrTest = "\") Or (StrTest = "/") Or (i = 1) Then Exit For
        Next i

        ' Moves past the separator found. When the loop ends at the first character, i stays 1 and
        ' the whole string is used.
        If (i > 1) Then
			i = i + 1
		End If
		
		PrgName = Mid(sPathName, i)
		NameLen = Len(PrgName)
		
		' Drops the last four characters whether or not they form an extension. For example,
		' "C:\Songs\tune.mid" gives "tune.mid" and then "tune", while names of four characters or
		' fewer are kept whole.
		If NameLen > 4 Then
            PrgName = VB.Left(PrgName, NameLen - 4)
		End If
		
		GetNameWithoutPath = PrgName
	End Function
End Class
