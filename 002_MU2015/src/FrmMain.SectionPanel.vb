' Part of the main form that handles the per-section panel: it shows or hides line markers,
' unpacks a saved .mus file into three working files, and reacts to the volume, echo,
' instrument-mode, play-position and program controls. Most handlers read and write
' section-indexed arrays such as BngVol, InstM, InstS and ProgNum at the row GlSectNo, so the
' current section must be set before these controls are used. TachMUsSavedData reads its source
' strictly in order, and LongTo4Bytes writes the same four-byte big-endian form it decodes.
' Right-clicking a program label plays a test note through the MIDI mapper, and TimerMidi being
' enabled blocks a second test until it is turned off.
Option Strict Off
Option Explicit On

Partial Friend Class FrmMain
	Inherits System.Windows.Forms.Form
	
	
	''' <summary>
	''' For each of the five lines, LineMode gets 1 and the matching _LineMode_ control is shown
	''' only when InstS for that section and line equals exactly 1. Any other value, such as 0 or 2,
	''' gives 0 and hides the control. SetInstMode later reads LineMode to build its tag.
	''' </summary>
	Sub DisplaySusSetting(ByVal nSecNo As Short)
		
		Dim Idx As Short
		
		For Idx = 0 To 4
			
			If InstS(nSecNo, Idx) = 1 Then
				
				LineMode(Idx) = 1
				If Idx = 0 Then Me._LineMode_0.Visible = True
				If Idx = 1 Then Me._LineMode_1.Visible = True
				If Idx = 2 Then Me._LineMode_2.Visible = True
				If Idx = 3 Then Me._LineMode_3.Visible = True
				If Idx = 4 Then Me._LineMode_4.Visible = True
				
			Else
				
				LineMode(Idx) = 0
				If Idx = 0 Then Me._LineMode_0.Visible = False
				If Idx = 1 Then Me._LineMode_1.Visible = False
				If Idx = 2 Then Me._LineMode_2.Visible = False
				If Idx = 3 Then Me._LineMode_3.Visible = False
				If Idx = 4 Then Me._LineMode_4.Visible = False
				
			End If 
		Next Idx
		
	End Sub
	''' <summary>
	''' Splits the file named in TxtInName into MyInputSong, DataName and the text file MUsDataSet.
	''' Layout in read order: an 8-byte header equal to MyHdStr, a 4-byte length and that many MIDI
	''' bytes, one byte kept in MyVmCode, a 4-byte length and that many chord bytes, five 10-byte
	''' names each followed by one byte, 25 three-byte entries, a two-byte entry and a four-byte
	''' entry. Returns True only when everything is read. Every failure closes the source, shows a
	''' message box and returns the default False.
	''' </summary>
	Private Function TachMUsSavedData() As Boolean
		
		Dim b4BytesRead As Integer
		Dim b3Bytes As String
		Dim c4BytesRead As Integer
		Dim c3Bytes As String
		Dim d4BytesRead As Integer
		Dim d3Bytes As String
		Dim e4BytesRead As Integer
		Dim e3Bytes As String
		Dim InpRcbBff As String
		Dim ChoRcblLen As Integer
		Dim MyFile As Short
		Dim ChoRcbId As Integer
		Dim InpRcbId As Integer
		Dim rc As Integer
		Dim MyRow, MyCol As Short
		Dim MyByte As Integer
		Dim InpRcblLen As Integer
		Dim bTo8Bytes As String
		Dim bTo10Bytes As String
		Dim NbrByteRead As Integer
		Dim NbrByteWritten As Integer
		Dim ReadErr As Short
		
		' The file number is used only for the MUsDataSet text output, which is opened later.
		MyFile = FreeFile
		
		' Open file for reading in binary mode
		Dim source_File As String
		source_File = Me.TxtInName.Text
		' All later lread calls share this handle and consume the file strictly in sequence, so
		' the steps below cannot be reordered or skipped.
		rc = lopen(source_File, 0)
		
		' The buffer length matches the count passed to lread. A short read or a header that
		' differs from MyHdStr goes to FMBadFormat, before any output file is created.
		bTo8Bytes = "        "
		NbrByteRead = lread(rc, bTo8Bytes, 8)
		If NbrByteRead <> 8 Then GoTo FMBadFormat
		
		If bTo8Bytes <> MyHdStr Then GoTo FMBadFormat
		DefInstance.LblInName.Text = "Reading Midi Data from MUs-Data..."
		
		b3Bytes = " "
		NbrByteRead = lread(rc, b3Bytes, 1)
		If NbrByteRead <> 1 Then GoTo FMERR
		' Asc turns the single character read into its numeric value, which is used as one byte of
		' the big-endian length.
		b4BytesRead = Asc(b3Bytes)
		
		c3Bytes = " "
		NbrByteRead = lread(rc, c3Bytes, 1)
		If NbrByteRead <> 1 Then GoTo FMERR
		c4BytesRead = Asc(c3Bytes)
		
		d3Bytes = " "
		NbrByteRead = lread(rc, d3Bytes, 1)
		If NbrByteRead <> 1 Then GoTo FMERR
		d4BytesRead = Asc(d3Bytes)
		
		e3Bytes = " "
		NbrByteRead = lread(rc, e3Bytes, 1)
		If NbrByteRead <> 1 Then GoTo FMERR
		e4BytesRead = Asc(e3Bytes)
		
		' Lengths are big-endian: bytes 0,0,1,2 give 258. A zero length, or one past the Integer
		' range (first byte 128 or more), is rejected.
		On Error GoTo FMERR
		InpRcblLen = b4BytesRead * 256 * 256 * 256
		InpRcblLen = InpRcblLen + c4BytesRead * 256 * 256
		InpRcblLen = InpRcblLen + d4BytesRead * 256
		InpRcblLen = InpRcblLen + e4BytesRead
		
		If InpRcblLen <= 0 Then GoTo FMERR
		
		' Only the create call goes to this label, also when it returns -1. After On Error GoTo 0,
		' other runtime errors go to the caller.
		On Error GoTo FMCreateInDevErr
		' Create InPut.bin file in binary mode
		Dim dest_File As String
		dest_File = MyInputSong
		' lcreat with attribute 0 creates the file or truncates an existing one, so old input data
		' is replaced.
		InpRcbId = lcreat(dest_File, 0)
		If InpRcbId = -1 Then GoTo FMCreateInDevErr
		On Error GoTo 0
		
		InpRcbBff = " "
		' Copies one byte at a time. A short read leaves the loop early, so MyByte stays below
		' InpRcblLen. For example, a length of 258 with only 100 bytes left gives MyByte = 100.
		' When the loop finishes normally, MyByte ends equal to InpRcblLen.
		For MyByte = 0 To InpRcblLen - 1
			NbrByteRead = lread(rc, InpRcbBff, 1)
			If NbrByteRead <> 1 Then Exit For
			NbrByteWritten = lwrite(InpRcbId, InpRcbBff, 1)
		Next MyByte
		' The output is closed before the count check, so the handle is released on both paths. A
		' truncated copy stays on disk.
		lclose(InpRcbId)
		If MyByte <> InpRcblLen Then GoTo FMERR
		
		DefInstance.LblInName.Text = "Reading Chord Data from MUs-Data..."
		
		InpRcbBff = " "
		' This single byte sits between the MIDI block and the chord length.
		NbrByteRead = lread(rc, InpRcbBff, 1)
		MyVmCode = Asc(InpRcbBff)
		
		b3Bytes = " "
		NbrByteRead = lread(rc, b3Bytes, 1)
		If NbrByteRead <> 1 Then GoTo FMERR
		b4BytesRead = Asc(b3Bytes)
		
		c3Bytes = " "
		NbrByteRead = lread(rc, c3Bytes, 1)
		If NbrByteRead <> 1 Then GoTo FMERR
		c4BytesRead = Asc(c3Bytes)
		
		d3Bytes = " "
		NbrByteRead = lread(rc, d3Bytes, 1)
		If NbrByteRead <> 1 Then GoTo FMERR
		d4BytesRead = Asc(d3Bytes)
		
		e3Bytes = " "
		NbrByteRead = lread(rc, e3Bytes, 1)
		If NbrByteRead <> 1 Then GoTo FMERR
		e4BytesRead = Asc(e3Bytes)
		
		On Error GoTo FMERR
		' The same big-endian decoding as for the MIDI length. The bytes 0,0,4,0 give 1024.
		ChoRcblLen = b4BytesRead * 256 * 256 * 256
		ChoRcblLen = ChoRcblLen + c4BytesRead * 256 * 256
		ChoRcblLen = ChoRcblLen + d4BytesRead * 256
		ChoRcblLen = ChoRcblLen + e4BytesRead
		
		If ChoRcblLen <= 0 Then GoTo FMERR
		
		On Error GoTo FMCreateChoErr
		' Create Data.aco file in binary mode
		dest_File = DataName
		ChoRcbId = lcreat(dest_File, 0)
		If ChoRcbId = -1 Then GoTo FMCreateChoErr
		On Error GoTo 0
		
		InpRcbBff = " "
		' Same byte-by-byte copy and length check as for the MIDI block, here into DataName.
		For MyByte = 0 To ChoRcblLen - 1
			NbrByteRead = lread(rc, InpRcbBff, 1)
			If NbrByteRead <> 1 Then Exit For
			NbrByteWritten = lwrite(ChoRcbId, InpRcbBff, 1)
		Next MyByte
		lclose(ChoRcbId)
		If MyByte <> ChoRcblLen Then GoTo FMERR
		
		DefInstance.LblInName.Text = "Reading Style Settings from MUs-Data..."
		
		On Error GoTo FMCreateStyErr
		' Create MUsDataSet.dat file
		FileOpen(MyFile, MUsDataSet, OpenMode.Output)
		On Error GoTo 0
		
		' Read five 10-byte names of OutPutNameSet.
		bTo10Bytes = "          "
		' Each of the five records becomes one line: the 10 raw characters as a quoted string,
		' followed by the numeric value of the next byte.
		NbrByteRead = lread(rc, bTo10Bytes, 10)
		If NbrByteRead <> 10 Then GoTo FMERR
		InpRcbBff = " "
		NbrByteRead = lread(rc, InpRcbBff, 1)
		If NbrByteRead <> 1 Then GoTo FMERR
		WriteLine(MyFile, bTo10Bytes, Asc(InpRcbBff))
		bTo10Bytes = "          "
		NbrByteRead = lread(rc, bTo10Bytes, 10)
		If NbrByteRead <> 10 Then GoTo FMERR
		InpRcbBff = " "
		NbrByteRead = lread(rc, InpRcbBff, 1)
		If NbrByteRead <> 1 Then GoTo FMERR
		WriteLine(MyFile, bTo10Bytes, Asc(InpRcbBff))
		bTo10Bytes = "          "
		NbrByteRead = lread(rc, bTo10Bytes, 10)
		If NbrByteRead <> 10 Then GoTo FMERR
		InpRcbBff = " "
		NbrByteRead = lread(rc, InpRcbBff, 1)
		If NbrByteRead <> 1 Then GoTo FMERR
		WriteLine(MyFile, bTo10Bytes, Asc(InpRcbBff))
		bTo10Bytes = "          "
		NbrByteRead = lread(rc, bTo10Bytes, 10)
		If NbrByteRead <> 10 Then GoTo FMERR
		InpRcbBff = " "
		NbrByteRead = lread(rc, InpRcbBff, 1)
		If NbrByteRead <> 1 Then GoTo FMERR
		WriteLine(MyFile, bTo10Bytes, Asc(InpRcbBff))
		bTo10Bytes = "          "
		NbrByteRead = lread(rc, bTo10Bytes, 10)
		If NbrByteRead <> 10 Then GoTo FMERR
		InpRcbBff = " "
		NbrByteRead = lread(rc, InpRcbBff, 1)
		If NbrByteRead <> 1 Then GoTo FMERR
		WriteLine(MyFile, bTo10Bytes, Asc(InpRcbBff))
		
		ReadErr = 0
		' Writes 25 lines of three numbers, row by row. Exit For only leaves the inner loop, so
		' ReadErr carries the failure out: the check after the inner loop ends the outer loop, and
		' the check after it jumps to FMERR.
		For MyRow = 0 To 4
			For MyCol = 0 To 4
				b3Bytes = " "
				NbrByteRead = lread(rc, b3Bytes, 1)
				If NbrByteRead <> 1 Then ReadErr = -1 : Exit For
				c3Bytes = " "
				NbrByteRead = lread(rc, c3Bytes, 1)
				If NbrByteRead <> 1 Then ReadErr = -1 : Exit For
				d3Bytes = " "
				NbrByteRead = lread(rc, d3Bytes, 1)
				If NbrByteRead <> 1 Then ReadErr = -1 : Exit For
				WriteLine(MyFile, Asc(b3Bytes), Asc(c3Bytes), Asc(d3Bytes))
			Next MyCol
			If ReadErr <> 0 Then Exit For
		Next MyRow
		If ReadErr <> 0 Then GoTo FMERR
		' After the grid comes one line of two values, then one line of four values. In total the
		' text file holds 5 name lines, 25 triple lines, 1 pair and 1 quad, in that order.
		b3Bytes = " "
		NbrByteRead = lread(rc, b3Bytes, 1)
		If NbrByteRead <> 1 Then GoTo FMERR
		c3Bytes = " "
		NbrByteRead = lread(rc, c3Bytes, 1)
		If NbrByteRead <> 1 Then GoTo FMERR
		WriteLine(MyFile, Asc(b3Bytes), Asc(c3Bytes))
		
		b3Bytes = " "
		NbrByteRead = lread(rc, b3Bytes, 1)
		If NbrByteRead <> 1 Then GoTo FMERR
		c3Bytes = " "
		NbrByteRead = lread(rc, c3Bytes, 1)
		If NbrByteRead <> 1 Then GoTo FMERR
		d3Bytes = " "
		NbrByteRead = lread(rc, d3Bytes, 1)
		If NbrByteRead <> 1 Then GoTo FMERR
		e3Bytes = " "
		NbrByteRead = lread(rc, e3Bytes, 1)
		If NbrByteRead <> 1 Then GoTo FMERR
		WriteLine(MyFile, Asc(b3Bytes), Asc(c3Bytes), Asc(d3Bytes), Asc(e3Bytes))
		
		' The text file and the source are both closed before success is reported.
		FileClose(MyFile)
		
		lclose(rc)
		TachMUsSavedData = True
		DefInstance.LblInName.Text = "Read MUs-Data completed."
		Exit Function
		
' Reached through explicit jumps on short reads or bad lengths, and through runtime errors while
' On Error GoTo FMERR is active, such as an overflow in the length arithmetic.
FMERR: 
		FileClose(MyFile)
		lclose(rc)
		MsgBox("Error: The data in the .mus file is invalid.", MsgBoxStyle.Critical)
		Exit Function
' The create failures only close the source. At the first two labels the text file has not been
' opened yet.
FMCreateInDevErr: 
		lclose(rc)
		MsgBox("Error: Could not create input data.", MsgBoxStyle.Critical)
		Exit Function
FMCreateChoErr: 
		lclose(rc)
		MsgBox("Error: Could not create chord data.", MsgBoxStyle.Critical)
		Exit Function
FMCreateStyErr: 
		lclose(rc)
		MsgBox("Error: Could not create StySetting data.", MsgBoxStyle.Critical)
		Exit Function
FMBadFormat: 
		lclose(rc)
		MsgBox("Error: Bad File Description in the .mus file", MsgBoxStyle.Critical)
		Exit Function
	End Function
	''' <summary>
	''' Writes nLong into characters 1 to 4 of bLongBff, most significant byte first, which is the
	''' inverse of the length decoding above. Trace for 258: 258 \ 16777216 = 0, 258 \ 65536 = 0,
	''' 258 \ 256 = 1, remainder 2, giving 0,0,1,2. Returns 0 on success and 1 on any error. A
	''' negative value fails CByte, and a buffer shorter than four characters fails the Mid
	''' assignment, so both return 1.
	''' </summary>
	Function LongTo4Bytes(ByVal nLong As Integer, ByRef bLongBff As String) As Short
		
		On Error GoTo Corrupt
		Dim nRest, nDiv, nPart As Integer
		Dim aByte As Byte
		nRest = nLong
		
		' Save the first byte into aByte:
		nDiv = 1
		nDiv = nDiv * 256 * 256 * 256
		nPart = nRest \ nDiv
		aByte = CByte(nPart)
		' The Mid statement replaces a character in place and never changes the string's length.
		Mid(bLongBff, 1, 1) = Chr(aByte)
		
		' Trim the first byte from INT32.
		nPart = nRest Mod nDiv
		nRest = nPart
		
		' Save the second byte into aByte:
		nDiv = 1
		nDiv = nDiv * 256 * 256
		nPart = nRest \ nDiv
		aByte = CByte(nPart)
		Mid(bLongBff, 2, 1) = Chr(aByte)
		
		
		' Trim the second byte from INT32.
		nPart = nRest Mod nDiv
		nRest = nPart
		
		' Save the third byte into aByte:
		nDiv = 256
		nPart = nRest \ nDiv
		aByte = CByte(nPart)
		Mid(bLongBff, 3, 1) = Chr(aByte)
		
		
		' Trim the third byte from INT32.
		nPart = nRest Mod nDiv
		nRest = nPart
		
		' Save the fourth byte into aByte:
		nPart = nRest
		aByte = CByte(nPart)
		Mid(bLongBff, 4, 1) = Chr(aByte)
		
		LongTo4Bytes = 0
		Exit Function
Corrupt: 
		LongTo4Bytes = 1
		
	End Function
	
	''' <summary>
	''' Appends the first SoStysLoaded entries of LstStyIdx to LstStyles on FrmSections. Existing
	''' items are not removed, so a second call lists every style twice. A count of zero adds
	''' nothing.
	''' </summary>
	Public Sub MakeStyList()
		
		Dim i As Short
		
		For i = 0 To SoStysLoaded - 1
			FrmSections.DefInstance.LstStyles.Items.Add(FrmSections.DefInstance.LstStyIdx.Items.Item(i))
		Next 

	End Sub
	''' <summary>
	''' On button release, raises any value below 1 to 1. BngVol is not written in this handler.
	''' </summary>
	Private Sub _CanGatVol_0_MouseUpEvent(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
		' Reset volume to 1 if zero
		If _CanGatVol_0.Value < 1 Then _CanGatVol_0.Value = 1
		
	End Sub
	Private Sub _CanGatVol_1_MouseUpEvent(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
		' Reset volume to 1 if zero
		If _CanGatVol_1.Value < 1 Then _CanGatVol_1.Value = 1
		
	End Sub
	Private Sub _CanGatVol_2_MouseUpEvent(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
		' Reset volume to 1 if zero
		If _CanGatVol_2.Value < 1 Then _CanGatVol_2.Value = 1
		
	End Sub
	Private Sub _CanGatVol_3_MouseUpEvent(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
		' Reset volume to 1 if zero
		If _CanGatVol_3.Value < 1 Then _CanGatVol_3.Value = 1
		
	End Sub
	Private Sub _CanGatVol_4_MouseUpEvent(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
		' Reset volume to 1 if zero
		If _CanGatVol_4.Value < 1 Then _CanGatVol_4.Value = 1
		
	End Sub
	
	''' <summary>
	''' Hovering over CmdMessage resets the play-from label to "-".
	''' </summary>
	Private Sub CmdMessage_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CmdMessage.MouseMove
		LblPlayFrom.Text = "-"
	End Sub
	
	''' <summary>
	''' The slider position is a 0-based row. For example, with Maximum 10, a value of 9 shows
	''' "End". A value of 3 with five LstHa items selects index 3, shows "4", and moves the FrmChord
	''' grid to row 4. A value at or past the LstHa item count exits and leaves the label as it was.
	''' </summary>
	Private Sub _CanGatOut_1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CanGatOut_1.ValueChanged
		
		Dim CurRow2Nxt, NoOfPrf As Short
		Dim TmpRow As Short
		Dim EndStr, StartStr As String
		
		EndStr = "End"
		NoOfPrf = LstHa.Items.Count
		TmpRow = _CanGatOut_1.Value
		If TmpRow >= _CanGatOut_1.Maximum - 1 Then Me.LblPlayFrom.Text = EndStr : Exit Sub
		StartStr = CStr(TmpRow + 1)
		If TmpRow < NoOfPrf Then LstHa.SelectedIndex = TmpRow Else Exit Sub
		Me.LblPlayFrom.Text = StartStr
		
		' The chord grid follows the slider only while MsDataIsBusy is False. The list selection
		' and the label change regardless.
		If MsDataIsBusy = False Then
			
			CurRow2Nxt = TmpRow + 1
			FrmChord.DefInstance.MSFlexGrid1.Row = CurRow2Nxt
			FrmChord.DefInstance.MakeSelCellVisible()
			
		End If 
		
	End Sub
	
	Private Sub _CanGatEcho_0_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CanGatEcho_0.ValueChanged
		
		Dim m_lvl As Short
		Dim Echo_Level As String
		
		' The scale is reversed: a slider value of 0 gives level 9, and 9 gives 0. The level is
		' kept as text in LblBackLevel(0) as well as shown on screen.
		m_lvl = 9 - _CanGatEcho_0.Value
		Echo_Level = Format(m_lvl, "0")
		LblBackLevel(0) = Echo_Level
		_LblBackLevel_0.Text = Echo_Level
		_LblEcho_0.Text = LblEcho(0)
		
	End Sub
	
	Private Sub _CanGatEcho_1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CanGatEcho_1.ValueChanged
		
		Dim m_lvl As Short
		Dim Echo_Level As String
		
		m_lvl = 9 - _CanGatEcho_1.Value
		Echo_Level = Format(m_lvl, "0")
		LblBackLevel(1) = Echo_Level
		_LblBackLevel_1.Text = Echo_Level
		_LblEcho_1.Text = LblEcho(1)
		
	End Sub
	
	''' <summary>
	''' Each volume slider stores its value for the current section GlSectNo, so changing sections
	''' changes which BngVol row is written.
	''' </summary>
	Private Sub _CanGatVol_0_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CanGatVol_0.ValueChanged
		BngVol(GlSectNo, 0) = _CanGatVol_0.Value
	End Sub
	
	Private Sub _CanGatVol_1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CanGatVol_1.ValueChanged
		BngVol(GlSectNo, 1) = _CanGatVol_1.Value
	End Sub
	
	Private Sub _CanGatVol_2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CanGatVol_2.ValueChanged
		BngVol(GlSectNo, 2) = _CanGatVol_2.Value
	End Sub
	
	Private Sub _CanGatVol_3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CanGatVol_3.ValueChanged
		BngVol(GlSectNo, 3) = _CanGatVol_3.Value
	End Sub
	
	Private Sub _CanGatVol_4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CanGatVol_4.ValueChanged
		BngVol(GlSectNo, 4) = _CanGatVol_4.Value
	End Sub
	
	Private Sub _CanGatVol_5_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CanGatVol_5.ValueChanged
		' Slot 5 is also mirrored into GlAccVol for the section.
		Dim NewVol As Short = _CanGatVol_5.Value
		BngVol(GlSectNo, 5) = NewVol
		GlAccVol(GlSectNo) = NewVol
	End Sub
	
	''' <summary>
	''' A value below 1 becomes 1 in both the slider and BngVol. The shared label goes back to
	''' "Volume" after the Scroll handlers showed the number.
	''' </summary>
	Private Sub _CanGatVol_0_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _CanGatVol_0.MouseUp
		' Reset volume to 1 if zero
		If _CanGatVol_0.Value < 1 Then _CanGatVol_0.Value = 1 : BngVol(GlSectNo, 0) = 1
		_LblGMCode_1.Text = "Volume"
	End Sub
	
	Private Sub _CanGatVol_1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _CanGatVol_1.MouseUp
		' Reset volume to 1 if zero
		If _CanGatVol_1.Value < 1 Then _CanGatVol_1.Value = 1 : BngVol(GlSectNo, 1) = 1
		_LblGMCode_1.Text = "Volume"
	End Sub
	
	Private Sub _CanGatVol_2_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _CanGatVol_2.MouseUp
		' Reset volume to 1 if zero
		If _CanGatVol_2.Value < 1 Then _CanGatVol_2.Value = 1 : BngVol(GlSectNo, 2) = 1
		_LblGMCode_1.Text = "Volume"
	End Sub
	
	Private Sub _CanGatVol_3_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _CanGatVol_3.MouseUp
		' Reset volume to 1 if zero
		If _CanGatVol_3.Value < 1 Then _CanGatVol_3.Value = 1 : BngVol(GlSectNo, 3) = 1
		_LblGMCode_1.Text = "Volume"
	End Sub
	
	Private Sub _CanGatVol_4_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _CanGatVol_4.MouseUp
		' Reset volume to 1 if zero
		If _CanGatVol_4.Value < 1 Then _CanGatVol_4.Value = 1 : BngVol(GlSectNo, 4) = 1
		_LblGMCode_1.Text = "Volume"
	End Sub
	
	Private Sub _PictExit_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _PictExit_0.Click
		' User settings are saved before CmdExitClick runs.
		SaveUserSetting()
		CmdExitClick()
	End Sub
	
	Private Sub _PictMini_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _PictMini_0.Click
		' The form is refreshed before it is minimized.
		DefInstance.Refresh()
		DefInstance.WindowState = System.Windows.Forms.FormWindowState.Minimized
	End Sub
	
	Private Sub TxtOutName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtOutName.TextChanged
		' Any edit of the output name enables saving.
		CmdSave.Enabled = True
	End Sub
	
	
	Private Sub _CanGatVol_0_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CanGatVol_0.Scroll
		
		' While dragging, the shared _LblGMCode_1 label shows the live value. The MouseUp handlers
		' restore "Volume".
		_LblGMCode_1.Text = CStr(_CanGatVol_0.Value)
		
	End Sub
	Private Sub _CanGatVol_1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CanGatVol_1.Scroll
		
		_LblGMCode_1.Text = CStr(_CanGatVol_1.Value)
		
	End Sub
	Private Sub _CanGatVol_2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CanGatVol_2.Scroll
		
		_LblGMCode_1.Text = CStr(_CanGatVol_2.Value)
		
	End Sub
	Private Sub _CanGatVol_3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CanGatVol_3.Scroll
		
		_LblGMCode_1.Text = CStr(_CanGatVol_3.Value)
		
	End Sub
	Private Sub _CanGatVol_4_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CanGatVol_4.Scroll
		
		_LblGMCode_1.Text = CStr(_CanGatVol_4.Value)
		
	End Sub
	Private Sub _CanGatVol_5_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CanGatVol_5.Scroll
		
		_LblGMCode_1.Text = CStr(_CanGatVol_5.Value)
		
	End Sub
	Private Sub _CanGatVol_5_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _CanGatVol_5.MouseUp
		
		_LblGMCode_1.Text = "Volume"
		
	End Sub
	
	''' <summary>
	''' A style label text change runs DoResetI, DoResetV and DoResetM for the same index, in that
	''' order.
	''' </summary>
	Private Sub _LblStyle_0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _LblStyle_0.TextChanged
		
		DoResetI(0)
		DoResetV(0)
		DoResetM(0)
		
	End Sub
	Private Sub _LblStyle_1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _LblStyle_1.TextChanged
		
		DoResetI(1)
		DoResetV(1)
		DoResetM(1)
		
	End Sub
	Private Sub _LblStyle_2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _LblStyle_2.TextChanged
		
		DoResetI(2)
		DoResetV(2)
		DoResetM(2)
		
	End Sub
	Private Sub _LblStyle_3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _LblStyle_3.TextChanged
		
		DoResetI(3)
		DoResetV(3)
		DoResetM(3)
		
	End Sub
	Private Sub _LblStyle_4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _LblStyle_4.TextChanged
		
		DoResetI(4)
		DoResetV(4)
		DoResetM(4)
		
	End Sub
	
	
	''' <summary>
	''' LblEcho holds a 1-based voice number, which becomes a 0-based LstEcho index. The text "1"
	''' selects index 0. Text that is not a number fails the conversion, so a_Val keeps 0. "0" or
	''' "200" fall outside 0 to 127 and select 52. The Tag gives the 1-based echo number to whoever
	''' handles LstEcho, and a failing Focus is ignored.
	''' </summary>
	Private Sub _LblEcho_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _LblEcho_0.Click
		
		Dim Echo_No As Short
		Dim a_Val As Short
		Dim Echo_Text As String
		
		Echo_No = 0
		a_Val = 0
		On Error Resume Next
		a_Val = CShort(LblEcho(Echo_No)) - 1
		On Error GoTo 0
		
		If a_Val < 0 Or a_Val > 127 Then a_Val = 52
		
		LstEcho.Tag = CStr(Echo_No + 1)
		Echo_Text = "Echo " & CStr(Echo_No + 1)
		LstEcho.SelectedIndex = a_Val
		LstEcho.Visible = True
		ToolTip1.SetToolTip(LstEcho, "Select " & Echo_Text & " Voice")
		On Error Resume Next
		LstEcho.Focus()
		On Error GoTo 0
		
	End Sub
	
	''' <summary>
	''' Same as the echo 0 handler, with index 1 and the tag "2".
	''' </summary>
	Private Sub _LblEcho_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _LblEcho_1.Click
		
		Dim Echo_No As Short
		Dim a_Val As Short
		Dim Echo_Text As String
		
		Echo_No = 1
		a_Val = 0
		On Error Resume Next
		a_Val = CShort(LblEcho(Echo_No)) - 1
		On Error GoTo 0
		
		If a_Val < 0 Or a_Val > 127 Then a_Val = 52
		
		LstEcho.Tag = CStr(Echo_No + 1)
		Echo_Text = "Echo " & CStr(Echo_No + 1)
		LstEcho.SelectedIndex = a_Val
		LstEcho.Visible = True
		ToolTip1.SetToolTip(LstEcho, "Select " & Echo_Text & " Voice")
		On Error Resume Next
		LstEcho.Focus()
		On Error GoTo 0
		
	End Sub
	
	Private Sub SetInstMode(ByVal IdxToSet As Short)
		
		Dim aByte As Short
		Dim ItemIdx, SI, TmpByte As String
		Dim CurMode As Short
		
		CurMode = InstM(GlSectNo, IdxToSet)
		
		If IdxToSet < 4 Then
			ItemIdx = Format(CurMode, "0")
			If LineMode(IdxToSet) = 1 Then TmpByte = "1" Else TmpByte = "0"
			SI = Format(IdxToSet, "0")
			FrmOpt3.DefInstance.Tag = ItemIdx & "," & SI & "," & TmpByte
			FrmOpt3.DefInstance.Show()
		Else
			If CurMode = 0 Then aByte = 1 Else aByte = 0
			InstM(GlSectNo, 4) = aByte
			InstS(GlSectNo, 4) = 0
			_LblInstM_4.Text = Format(aByte, "0")
		End If
		
	End Sub
	
	Private Sub _LblInstM_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _LblInstM_0.Click
		
		SetInstMode(0)
		
	End Sub
	
	Private Sub _LblInstM_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _LblInstM_1.Click
		
		SetInstMode(1)
		
	End Sub
	
	Private Sub _LblInstM_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _LblInstM_2.Click
		
		SetInstMode(2)
		
	End Sub
	
	Private Sub _LblInstM_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _LblInstM_3.Click
		
		SetInstMode(3)
		
	End Sub
	
	Private Sub _LblInstM_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _LblInstM_4.Click
		
		SetInstMode(4)
		
	End Sub
	''' <summary>
	''' ProgNum is 1-based, and 0 means no program, so nothing is played. Each message packs status,
	''' data1 &lt;&lt; 8 and data2 &lt;&lt; 16 into one Integer. For example, program 25 on channel
	''' 2 gives &amp;HC0 + 24 * &amp;H100 + 2 = &amp;H18C2. If the mapper cannot be opened, nothing
	''' is sent. The handle in hMidiOutT(0) stays open when this method returns.
	''' </summary>
	Private Sub PlayMidiTest(ByVal Index As Short)
		
		Dim msg, dwSusVal As Integer
		Dim dwNote As Integer
		Dim rc As Integer
		Dim PanVal As Integer
		Dim Vol As Integer
		Dim dwGmCode As Integer = ProgNum(GlSectNo, Index)
		
		If dwGmCode > 0 Then dwGmCode = dwGmCode - 1 Else Exit Sub
		
		rc = midiOutOpen(hMidiOutT(0), MIDIMAPPER, 0, 0, 0)
		If rc <> 0 Then Exit Sub
		
		' Get the MIDI channel of the track.
		TestCh = ChVal(GlSectNo, Index)
		' Channel 9 is the General MIDI drum channel. Other channels add HcVal and LowLv octaves
		' to TestNote(0), and the drum path subtracts them. Multiplying by &H100 moves the note
		' into the data1 byte.
		If TestCh <> 9 Then ' Non-Drum
			HcNote = HcVal(GlSectNo, Index) + (LowLv * 12)
			dwNote = TestNote(0) + HcNote
			dwNote = dwNote * &H100
		Else ' Drum Sound
			' Hard code Snare Drum as the testing sound.
			HcDrum = 17 + LowLv * 12
			dwNote = TestNote(0) - HcDrum
			dwNote = dwNote * &H100
		End If
		
		' Get PnVal value.
		PanVal = PnVal(GlSectNo, Index)
		' A stored pan of 0 is sent as &H40, the centre value.
		If PanVal = 0 Then PanVal = &H40
		
		' Index values outside 0 to 4 leave Vol at 0.
		If Index = 0 Then Vol = _CanGatVol_0.Value
		If Index = 1 Then Vol = _CanGatVol_1.Value
		If Index = 2 Then Vol = _CanGatVol_2.Value
		If Index = 3 Then Vol = _CanGatVol_3.Value
		If Index = 4 Then Vol = _CanGatVol_4.Value
		
		' Send the setup messages and the NOTE_ON message to the midiOut device.
		msg = &HC0 + dwGmCode * &H100 + TestCh
		rc = midiOutShortMsg(hMidiOutT(0), msg)
		' Controller 10 (pan) is packed as &HA in data1, and &H40B0 below is controller 64
		' (sustain) with value 60. &H7B0 is controller 7 (volume) taken from the slider, and
		' &H780090 is a note-on with velocity &H78 (120).
		msg = &HAB0 + PanVal * &H100 * &H100 + TestCh
		rc = midiOutShortMsg(hMidiOutT(0), msg)
		dwSusVal = 60
		msg = &H40B0 + dwSusVal * &H100 * &H100 + TestCh ' 64
		rc = midiOutShortMsg(hMidiOutT(0), msg)
		msg = &H7B0 + Vol * &H100 * &H100 + TestCh
		rc = midiOutShortMsg(hMidiOutT(0), msg)
		msg = &H780090 + dwNote + TestCh 'CH#
		rc = midiOutShortMsg(hMidiOutT(0), msg)
		
		' Hard code TimerMidi.Interval value to 200 milliseconds.
		' Mark that the timer is not busy by setting T2Cnt to 0.
		TimerMidi.Interval = 200
		TimerMidi.Enabled = True
		T2Cnt = 0
		
	End Sub
	Private Sub _LblProgNum_0_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _LblProgNum_0.MouseDown
		' MouseButtons.Right is &H200000, so the division gives 2 only for the right button, and
		' the test runs only on a right-click. No test starts while TimerMidi from an earlier test
		' is still enabled.
		Dim Button As Short = CShort(e.Button \ &H100000)
		If Button <> 2 Then Exit Sub
		If TimerMidi.Enabled = True Then Exit Sub
		PlayMidiTest(0)
	End Sub
	Private Sub _LblProgNum_1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _LblProgNum_1.MouseDown
		Dim Button As Short = CShort(e.Button \ &H100000)
		If Button <> 2 Then Exit Sub
		If TimerMidi.Enabled = True Then Exit Sub
		PlayMidiTest(1)
	End Sub
	Private Sub _LblProgNum_2_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _LblProgNum_2.MouseDown
		Dim Button As Short = CShort(e.Button \ &H100000)
		If Button <> 2 Then Exit Sub
		If TimerMidi.Enabled = True Then Exit Sub
		PlayMidiTest(2)
	End Sub
	Private Sub _LblProgNum_3_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _LblProgNum_3.MouseDown
		Dim Button As Short = CShort(e.Button \ &H100000)
		If Button <> 2 Then Exit Sub
		If TimerMidi.Enabled = True Then Exit Sub
		PlayMidiTest(3)
	End Sub
	Private Sub _LblProgNum_4_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _LblProgNum_4.MouseDown
		Dim Button As Short = CShort(e.Button \ &H100000)
		If Button <> 2 Then Exit Sub
		If TimerMidi.Enabled = True Then Exit Sub
		PlayMidiTest(4)
	End Sub
End Class
