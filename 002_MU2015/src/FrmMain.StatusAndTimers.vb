' Drives the main form's live display during playback and handles its timers. Each status update
' from MMControl1 turns the play position into a measure number. That number picks the current
' line in LstSections, sets CurPlStyIdx and advances the rhythm LEDs, and TimerOnLine then blinks
' the style LED chosen by CurPlStyIdx. The five style option buttons copy one row of the shared
' ProgNum, BngVol, InstM and GlAccVol tables into the gauges and labels, and record that row in
' GlSectNo. TimerMidi plays the TestNote sequence note by note and then closes the MIDI output,
' while the other timers act as one-shot delays that clear a flag or report a timed-out command.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Partial Friend Class FrmMain
	Inherits System.Windows.Forms.Form



	''' <summary>
	''' Runs on each status update of MMControl1. Setting UpdateInterval to 0 stops these events,
	''' and the error, 529 and 525 branches all do that.
	''' </summary>
	Private Sub MMControl1_StatusUpdate(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MMControl1.StatusUpdate
		Dim CurPos As Integer
		Dim StepsL As Short
		Dim TempStr As String
		Dim PntStart As String
		Dim PntSn As Short
		Dim CurMeasure As Short
		Dim CurStepOn As Short
		Dim SteLine As Short
		Dim DangBuffer As String
		DangBuffer = Space(80)
		With MMControl1
			' On a control error, all six rhythm LEDs take the off colour, polling stops and
			' Playing is cleared before the error text is shown.
			If .Error Then
				Me._LblLed_0.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
				Me._LblLed_1.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
				Me._LblLed_2.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
				Me._LblLed_3.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
				Me._LblLed_4.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
				Me._LblLed_5.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
				.UpdateInterval = 0
				TempStr = MMControl1.ErrorMessage
				MsgBox(TempStr, MsgBoxStyle.Critical)
				Playing = 0
				Exit Sub
			End If

			Select Case .Mode

				' Mode 528 is ignored. Modes 529 and 525 both end polling, and only if Playing is
				' still set do they reset the LEDs, set both position labels to "1" and call
				' PlayMCI1(0).
				Case 528
				Case 529
					.UpdateInterval = 0
					If Playing Then
						Me._LblLed_0.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
						Me._LblLed_1.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
						Me._LblLed_2.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
						Me._LblLed_3.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
						Me._LblLed_4.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
						Me._LblLed_5.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
						TempStr = CStr(1)
						LblHa.Text = TempStr
						LblPlayFrom.Text = TempStr
						PlayMCI1(0)
					End If

				Case 525
					.UpdateInterval = 0
					If Playing Then
						Me._LblLed_0.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
						Me._LblLed_1.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
						Me._LblLed_2.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
						Me._LblLed_3.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
						Me._LblLed_4.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
						Me._LblLed_5.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
						TempStr = CStr(1)
						LblHa.Text = TempStr
						LblPlayFrom.Text = TempStr
						PlayMCI1(0)
					End If
				Case Else
					' A MeasureLen of zero or less returns early, which also keeps the integer
					' division and Mod below from dividing by zero.
					If MeasureLen <= 0 Then
						' hot fixed by not including error 8/29/08
						Exit Sub
					End If
					CurPos = .Position
					SwOnRithmLed(CurPos)
					' Integer division gives a zero-based measure: with MeasureLen 480 and
					' Position 1500, CurMeasure is 3 and the step inside it (Mod) is 60.
					CurMeasure = CShort(CurPos \ MeasureLen)

					' Work is done once per new measure: OldMeasure remembers the last one seen,
					' and Color2Ok is cleared so the half-measure check can fire again.
					If CurMeasure <> OldMeasure Then
						OldMeasure = CurMeasure
						Color2Ok = 0

						_CanGatOut_1.Value = CurMeasure
						' neu vi tri nho hon phai thi chuyen qua sange
						If (CurMeasure < ListMsCnt) And Not NewSong Then
							CurPlStyIdx = 1
							' Scans section lines from last to first and stops at the first whose
							' leading three-digit start is at most CurMeasure + 1, the current
							' one-based measure; characters 5 and 6 of that line give CurPlStyIdx.
							' At CurMeasure 9, a line starting "009" matches before an earlier
							' "005". If no line matches, the loop ends on item 0 with SteLine 0
							' and CurPlStyIdx left at 1.
							For StepsL = Me.LstSections.Items.Count - 1 To 0 Step -1
								DangBuffer = Me.LstSections.Items.Item(StepsL)
								PntStart = Microsoft.VisualBasic.Left(DangBuffer, 3)
								PntSn = CShort(PntStart)
								If PntSn <= CurMeasure + 1 Then
									SteLine = StepsL
									CurPlStyIdx = CShort(Val(Mid(DangBuffer, 5, 2)))
									Exit For
								End If
							Next StepsL
							' Everything after the three-digit start is appended to LoadName for
							' the label, and the matched line becomes the list selection.
							TempStr = Mid(DangBuffer, 4)
							LblInName.Text = LoadName & TempStr
							LstSections.SelectedIndex = SteLine
						End If
					ElseIf Not Color2Ok Then
						CurStepOn = CShort(CurPos Mod MeasureLen)
						If CurStepOn >= HalfLen Then
							Color2Ok = True
						End If
					End If

			End Select
		End With
	End Sub

	''' <summary>
	''' Clearing Playing here means a later 525 or 529 status update skips the PlayMCI1 branch.
	''' </summary>
	Sub MMControl1_StopClick(ByVal eventSender As System.Object, ByVal eventArgs As AxMCI.DmciEvents_StopClickEvent) Handles MMControl1.StopClick
		Playing = 0
		SwOfPlLed()
		MMControl1.UpdateInterval = 0
	End Sub


	''' <summary>
	''' The five style handlers share one pattern, each with its own row index from 0 to 4. Nothing
	''' happens while MainDangInit is true, or for the button being unchecked, since CheckedChanged
	''' fires for both buttons in a switch.
	''' </summary>
	Sub OptSty1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptSty1.CheckedChanged
		Dim j As Short
		Dim k As Short
		Dim StrBuf As String
		If MainDangInit Then Exit Sub
		If eventSender.Checked Then
			' Row 0 becomes the current section and UserSwSty is set to -1. The style name is item
			' 0 of FrmSections' style list with its first four characters dropped.
			GlSectNo = 0
			UserSwSty = -1
			StrBuf = FrmSections.DefInstance.LstSectStyles.Items.Item(0)
			Me._LblStyle_0.Text = Mid(StrBuf, 5)
			Me.LblViewStyName.Text = Me._LblStyle_0.Text
			' Channel j of the row fills the j-th gauge and labels; Select Case is needed because
			' each is a separate control. Format "0" shows the program number as a plain integer.
			For j = 0 To 4
				k = ProgNum(0, j)
				Select Case j
					Case 0
						Me._CanGatVol_0.Value = BngVol(0, j)
						Me._LblInstM_0.Text = (InstM(0, j))
						Me._LblProgNum_0.Text = Format(k, "0")
					Case 1
						Me._CanGatVol_1.Value = BngVol(0, j)
						Me._LblInstM_1.Text = (InstM(0, j))
						Me._LblProgNum_1.Text = Format(k, "0")
					Case 2
						Me._CanGatVol_2.Value = BngVol(0, j)
						Me._LblInstM_2.Text = (InstM(0, j))
						Me._LblProgNum_2.Text = Format(k, "0")
					Case 3
						Me._CanGatVol_3.Value = BngVol(0, j)
						Me._LblInstM_3.Text = (InstM(0, j))
						Me._LblProgNum_3.Text = Format(k, "0")
					Case 4
						Me._CanGatVol_4.Value = BngVol(0, j)
						Me._LblInstM_4.Text = (InstM(0, j))
						Me._LblProgNum_4.Text = Format(k, "0")
				End Select
			Next j

			' After DisplaySusSetting runs for the same row, the sixth gauge takes that row's
			' GlAccVol.
			Call DisplaySusSetting(0)

			Me._CanGatVol_5.Value = GlAccVol(0)
		End If
	End Sub

	''' <summary>
	''' Same as OptSty1, using row 1 of the tables and item 1 of the style list.
	''' </summary>
	Sub OptSty2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptSty2.CheckedChanged
		Dim j As Short
		Dim k As Short
		Dim StrBuf As String
		If MainDangInit Then Exit Sub
		If eventSender.Checked Then
			GlSectNo = 1
			UserSwSty = -1
			StrBuf = FrmSections.DefInstance.LstSectStyles.Items.Item(1)
			Me._LblStyle_1.Text = Mid(StrBuf, 5)
			Me.LblViewStyName.Text = Me._LblStyle_1.Text
			For j = 0 To 4
				k = ProgNum(1, j)
				Select Case j
					Case 0
						Me._CanGatVol_0.Value = BngVol(1, j)
						Me._LblInstM_0.Text = (InstM(1, j))
						Me._LblProgNum_0.Text = Format(k, "0")
					Case 1
						Me._CanGatVol_1.Value = BngVol(1, j)
						Me._LblInstM_1.Text = (InstM(1, j))
						Me._LblProgNum_1.Text = Format(k, "0")
					Case 2
						Me._CanGatVol_2.Value = BngVol(1, j)
						Me._LblInstM_2.Text = (InstM(1, j))
						Me._LblProgNum_2.Text = Format(k, "0")
					Case 3
						Me._CanGatVol_3.Value = BngVol(1, j)
						Me._LblInstM_3.Text = (InstM(1, j))
						Me._LblProgNum_3.Text = Format(k, "0")
					Case 4
						Me._CanGatVol_4.Value = BngVol(1, j)
						Me._LblInstM_4.Text = (InstM(1, j))
						Me._LblProgNum_4.Text = Format(k, "0")
				End Select
			Next j

			Call DisplaySusSetting(1)

			Me._CanGatVol_5.Value = GlAccVol(1)
		End If
	End Sub

	''' <summary>
	''' Same as OptSty1, using row 2.
	''' </summary>
	Sub OptSty3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptSty3.CheckedChanged
		Dim j As Short
		Dim k As Short
		Dim StrBuf As String
		If MainDangInit Then Exit Sub
		If eventSender.Checked Then
			GlSectNo = 2
			UserSwSty = -1
			StrBuf = FrmSections.DefInstance.LstSectStyles.Items.Item(2)
			Me._LblStyle_2.Text = Mid(StrBuf, 5)
			Me.LblViewStyName.Text = Me._LblStyle_2.Text
			For j = 0 To 4
				k = ProgNum(2, j)
				Select Case j
					Case 0
						Me._CanGatVol_0.Value = BngVol(2, j)
						Me._LblInstM_0.Text = (InstM(2, j))
						Me._LblProgNum_0.Text = Format(k, "0")
					Case 1
						Me._CanGatVol_1.Value = BngVol(2, j)
						Me._LblInstM_1.Text = (InstM(2, j))
						Me._LblProgNum_1.Text = Format(k, "0")
					Case 2
						Me._CanGatVol_2.Value = BngVol(2, j)
						Me._LblInstM_2.Text = (InstM(2, j))
						Me._LblProgNum_2.Text = Format(k, "0")
					Case 3
						Me._CanGatVol_3.Value = BngVol(2, j)
						Me._LblInstM_3.Text = (InstM(2, j))
						Me._LblProgNum_3.Text = Format(k, "0")
					Case 4
						Me._CanGatVol_4.Value = BngVol(2, j)
						Me._LblInstM_4.Text = (InstM(2, j))
						Me._LblProgNum_4.Text = Format(k, "0")
				End Select
			Next j

			Call DisplaySusSetting(2)

			Me._CanGatVol_5.Value = GlAccVol(2)
		End If
	End Sub

	''' <summary>
	''' Same as OptSty1, using row 3.
	''' </summary>
	Sub OptSty4_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptSty4.CheckedChanged
		Dim j As Short
		Dim k As Short
		Dim StrBuf As String
		If MainDangInit Then Exit Sub
		If eventSender.Checked Then
			GlSectNo = 3
			UserSwSty = -1
			StrBuf = FrmSections.DefInstance.LstSectStyles.Items.Item(3)
			Me._LblStyle_3.Text = Mid(StrBuf, 5)
			Me.LblViewStyName.Text = Me._LblStyle_3.Text
			For j = 0 To 4
				k = ProgNum(3, j)
				Select Case j
					Case 0
						Me._CanGatVol_0.Value = BngVol(3, j)
						Me._LblInstM_0.Text = (InstM(3, j))
						Me._LblProgNum_0.Text = Format(k, "0")
					Case 1
						Me._CanGatVol_1.Value = BngVol(3, j)
						Me._LblInstM_1.Text = (InstM(3, j))
						Me._LblProgNum_1.Text = Format(k, "0")
					Case 2
						Me._CanGatVol_2.Value = BngVol(3, j)
						Me._LblInstM_2.Text = (InstM(3, j))
						Me._LblProgNum_2.Text = Format(k, "0")
					Case 3
						Me._CanGatVol_3.Value = BngVol(3, j)
						Me._LblInstM_3.Text = (InstM(3, j))
						Me._LblProgNum_3.Text = Format(k, "0")
					Case 4
						Me._CanGatVol_4.Value = BngVol(3, j)
						Me._LblInstM_4.Text = (InstM(3, j))
						Me._LblProgNum_4.Text = Format(k, "0")
				End Select
			Next j

			Call DisplaySusSetting(3)

			Me._CanGatVol_5.Value = GlAccVol(3)
		End If
	End Sub

	''' <summary>
	''' Same as OptSty1, using row 4.
	''' </summary>
	Sub OptSty5_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptSty5.CheckedChanged
		Dim j As Short
		Dim k As Short
		Dim StrBuf As String
		If MainDangInit Then Exit Sub
		If eventSender.Checked Then
			GlSectNo = 4
			UserSwSty = -1
			StrBuf = FrmSections.DefInstance.LstSectStyles.Items.Item(4)
			_LblStyle_4.Text = Mid(StrBuf, 5)
			LblViewStyName.Text = _LblStyle_4.Text
			For j = 0 To 4
				k = ProgNum(4, j)
				Select Case j
					Case 0
						Me._CanGatVol_0.Value = BngVol(4, j)
						Me._LblInstM_0.Text = (InstM(4, j))
						Me._LblProgNum_0.Text = Format(k, "0")
					Case 1
						Me._CanGatVol_1.Value = BngVol(4, j)
						Me._LblInstM_1.Text = (InstM(4, j))
						Me._LblProgNum_1.Text = Format(k, "0")
					Case 2
						Me._CanGatVol_2.Value = BngVol(4, j)
						Me._LblInstM_2.Text = (InstM(4, j))
						Me._LblProgNum_2.Text = Format(k, "0")
					Case 3
						Me._CanGatVol_3.Value = BngVol(4, j)
						Me._LblInstM_3.Text = (InstM(4, j))
						Me._LblProgNum_3.Text = Format(k, "0")
					Case 4
						Me._CanGatVol_4.Value = BngVol(4, j)
						Me._LblInstM_4.Text = (InstM(4, j))
						Me._LblProgNum_4.Text = Format(k, "0")
				End Select
			Next j

			Call DisplaySusSetting(4)

			Me._CanGatVol_5.Value = GlAccVol(4)
		End If
	End Sub

	''' <summary>
	''' One-shot: the first tick clears NeedToRegister and disables the timer, so it acts as a
	''' single delay from whenever it is enabled.
	''' </summary>
	Private Sub TimerCr1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TimerCr1.Tick
		NeedToRegister = 0
		TimerCr1.Enabled = False
	End Sub


	''' <summary>
	''' One-shot like TimerCr1, clearing ICallTinhAc2.
	''' </summary>
	Private Sub TimerCr2_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TimerCr2.Tick
		TimerCr2.Enabled = False
		ICallTinhAc2 = 0
	End Sub


	''' <summary>
	''' While T2Cnt is 6 or less, each 200 ms tick sends a note-off for TestNote(T2Cnt) and a
	''' note-on for TestNote(T2Cnt + 1). Entries up to 7 therefore sound in turn, each cut off as
	''' the next starts.
	''' </summary>
	Private Sub TimerMidi_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TimerMidi.Tick
		Dim MMresult As Integer
		Dim TmpByte As Integer
		Dim CurWord As Integer
		' After the last note-on, T2Cnt is 7. The next seven ticks only count it up to 14 as a
		' tail, and the tick after that stops the timer, calls SetNotesOff and closes the output
		' handle.
		If T2Cnt > 6 Then
			If T2Cnt < 14 Then
				T2Cnt = CByte(T2Cnt + 1)
				TimerMidi.Interval = 200
			Else
				TimerMidi.Enabled = False
				Call SetNotesOff()
				MMresult = [GLOBAL].midiOutClose(hMidiOutT(0))
			End If
			Exit Sub
		End If
		TmpByte = TestNote(T2Cnt)
		' Channel 9 notes are offset by subtracting HcDrum; other channels add HcNote.
		If TestCh = 9 Then
			' The short message holds the status (0x80 note-off plus channel) in the low byte, the
			' note in the second byte and 0x78 as velocity in the third. Note 60 on channel 0
			' gives &H783C80.
			TmpByte = (TmpByte - HcDrum) * 256
			CurWord = &H780080 + TmpByte + TestCh
			MMresult = [GLOBAL].midiOutShortMsg(hMidiOutT(0), CurWord)
		Else
			TmpByte = (TmpByte + HcNote) * 256
			CurWord = &H780080 + TmpByte + TestCh
			MMresult = [GLOBAL].midiOutShortMsg(hMidiOutT(0), CurWord)
		End If
		T2Cnt = CByte(T2Cnt + 1)
		TmpByte = TestNote(T2Cnt)
		If TestCh = 9 Then
			TmpByte = ((TmpByte - HcDrum)) * 256
			' Same packing with status 0x90, a note-on.
			CurWord = &H780090 + TmpByte + TestCh
			MMresult = [GLOBAL].midiOutShortMsg(hMidiOutT(0), CurWord)
		Else
			TmpByte = ((TmpByte + HcNote)) * 256
			CurWord = &H780090 + TmpByte + TestCh
			MMresult = [GLOBAL].midiOutShortMsg(hMidiOutT(0), CurWord)
		End If
		TimerMidi.Interval = 200
	End Sub


	''' <summary>
	''' Watchdog for an outstanding command. It is disabled first so it fires only once even while
	''' the modal box is open, and it returns quietly if MessNo is already 0.
	''' </summary>
	Private Sub TimerMess_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TimerMess.Tick
		Dim TempStr As String
		TimerMess.Enabled = False
		If MessNo = 0 Then Exit Sub
		' MessTimeOut is set to -1 and MessNo is cleared, and MessNo 3 also sets MyVcCode to 1. A
		' MessNo outside 1 to 3 still shows the box but leaves the label unchanged.
		MessTimeOut = -1
		Select Case MessNo
			Case 1
				LblInName.Text = "<Load In> command time out."
			Case 2
				LblInName.Text = "<Proceed> command time out."
			Case 3
				LblInName.Text = "<Make> command time out."
				MyVcCode = 1
		End Select
		MessNo = 0
		TempStr = "Time Out error. Command aborted." & Chr(10)
		TempStr = TempStr & "You may have an incorrect version of LoadMidi.exe, MakeAco.exe or Compose.exe installed."
		MsgBox(TempStr, MsgBoxStyle.Critical)
	End Sub


	Private Sub TimerOnLine_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TimerOnLine.Tick
		Dim CurrentMode As Integer
		CurrentMode = MMControl1.Mode
		' Each tick flips the blink phase by reading ImgPlSign0's current colour: 12632256
		' switches it to 65280, and any other colour switches it back to 12632256.
		If System.Drawing.ColorTranslator.ToOle(ImgPlSign0.BackColor) = 12632256 Then
			ImgPlSign0.BackColor = System.Drawing.ColorTranslator.FromOle(65280)
			' While playing, the lit phase turns on only the LED for CurPlStyIdx 1 to 5, so other
			' values light none; the dark phase sets all five back to LedOfColor.
			If CurrentMode = MCI_MODE_PLAY Then
				If CurPlStyIdx = 1 Then Me._LblStyLeds_0.BackColor = System.Drawing.ColorTranslator.FromOle(65280)
				If CurPlStyIdx = 2 Then Me._LblStyLeds_1.BackColor = System.Drawing.ColorTranslator.FromOle(65280)
				If CurPlStyIdx = 3 Then Me._LblStyLeds_2.BackColor = System.Drawing.ColorTranslator.FromOle(65280)
				If CurPlStyIdx = 4 Then Me._LblStyLeds_3.BackColor = System.Drawing.ColorTranslator.FromOle(65280)
				If CurPlStyIdx = 5 Then Me._LblStyLeds_4.BackColor = System.Drawing.ColorTranslator.FromOle(65280)
			End If
		Else
			ImgPlSign0.BackColor = System.Drawing.ColorTranslator.FromOle(12632256)
			If CurrentMode = MCI_MODE_PLAY Then
				Me._LblStyLeds_0.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
				Me._LblStyLeds_1.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
				Me._LblStyLeds_2.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
				Me._LblStyLeds_3.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
				Me._LblStyLeds_4.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
			End If
		End If
	End Sub

	''' <summary>
	''' Copies the given text into TxtInName and leaves the ByRef argument unchanged.
	''' </summary>
	Sub SetInputName(ByRef InputName As String)
		TxtInName.Text = InputName
	End Sub
End Class
