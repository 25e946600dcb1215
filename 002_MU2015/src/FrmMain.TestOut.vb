' Handles the test-output button, which toggles between opening the generated output MIDI file for
' playback and shutting that playback down. When not testing, it requires OutPutOk and calls
' CreateMyKq. It then opens KqName2 through MMControl1 as a sequencer and accepts the file only if
' the measure count derived from its length agrees with ListMsCnt. When already testing, the same
' click closes the device and deletes KqName2. [GLOBAL].Testing selects which branch runs, and
' each failure path resets it along with the slider and labels. The file also builds a
' 15-character machine string from GetSystemInfo and performs form start-up.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class FrmMain
	Inherits System.Windows.Forms.Form

	Public Sub CmdTestOut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdTestOut.Click
        ' If any of the four busy flags is set, another operation is in progress, so the click is
        ' ignored before anything is closed.
        If [GLOBAL].IsBusy0 Or [GLOBAL].IsBusy1 Or [GLOBAL].IsBusy2 Or [GLOBAL].IsBusy3 Then Exit Sub
        
        ' Closing first releases the device before it is either reopened or left stopped.
        MMControl1.Command = "Close"
		
		CmdPlay.Enabled = False
		CmdStop.Enabled = False
		CmdPause.Enabled = False
		Me._CanGatOut_1.Value = 0
		Me._CanGatOut_1.Enabled = False
		SwOfPlLed()
		
		' The flags are checked again because SwOfPlLed runs in between; the LEDs are reset only
		' if the flags are still clear.
		If [GLOBAL].IsBusy0 Or [GLOBAL].IsBusy1 Or [GLOBAL].IsBusy2 Or [GLOBAL].IsBusy3 Then Exit Sub
		_LblLed_0.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
		_LblLed_1.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
		_LblLed_2.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
		_LblLed_3.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
		_LblLed_4.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
		_LblLed_5.BackColor = System.Drawing.ColorTranslator.FromOle(LedOfColor)
		
		LblInName.Text = ""
		' A nonzero StyMode disables the button outright and leaves the playback controls disabled
		' as set above.
		If [GLOBAL].StyMode <> 0 Then
			CmdTestOut.Enabled = False
			Exit Sub
		End If
		
		[GLOBAL].OldMeasure = -1
		' Testing acts as a toggle: false starts a test session here, and true ends the current
		' one in the Else branch.
		If Not [GLOBAL].Testing Then
			If Not [GLOBAL].OutPutOk Then
                MsgBox("No Output to Test." & Chr(10) & "Run <3.Make Output> first to create an output data.", MsgBoxStyle.Information)
				Exit Sub
			End If
			
			
			[GLOBAL].Testing = True
			Me._CanGatOut_1.Enabled = True
			Me._CanGatOut_1.Value = 0
			LblHa.Text = "0"
			LblPlayFrom.Text = "0"
			CmdTestOut.Enabled = False
			LblInName.Text = "..."
			LblInName.Refresh()
			
            ' A zero result from CreateMyKq is treated as failure and leads to the cleanup branch
            ' that deletes KqName2.
            Dim MuaKq As Short = CreateMyKq()
			If MuaKq Then
				' TimerSys runs only while the device is being opened and is switched off after
				' either outcome below.
				TimerSys.Enabled = True
				LblInName.Text = "Opening Output MIDI Device, Please Wait .."
				LblInName.Refresh()
				MMControl1.FileName = KqName2
				MMControl1.DeviceType = "Sequencer"
				MMControl1.Command = "Open"
				LblInName.Text = "Opening Output MIDI Device, Please Wait ..."
                LblInName.Refresh()
				
                Dim MyDev As Integer = MMControl1.DeviceID
                ' A DeviceID of zero is taken to mean the open failed, so the control's Error code
                ' is shown and the playback controls are reset.
                If MyDev = 0 Then
                    Dim kqErrNum As Short = MMControl1.Error : LblInName.Text = "" : Dim errText As String = "Error open Midi Device (" & CStr(kqErrNum) & ")" & Chr(10) & "Please run <3.Make Output>, then try again." & Chr(10)
                    errText = errText & "If this error appears many times, you may have an incorrect version of Compose.exe installed, or there is an error in Style Data. " & "Please try to use other style instead." & Chr(10) & Chr(10)
                    If kqErrNum = 296 Then errText = errText & "In some Windows Versions this error may occur for normal output midi data! You can save the output and try to use other Midi Player to test."
                    MsgBox(errText, vbCritical) : MMControl1.Command = "Close" : SwOfPlLed() : [GLOBAL].Testing = False : Me._CanGatOut_1.Enabled = False : LblHa.Text = "0" : LblPlayFrom.Text = "0" : CmdTestOut.Enabled = True
                Else
                    Dim MyLen As Integer = MMControl1.Length
                    ' Integer division truncates, so a length of 7680 with MeasureLen 1920 gives 4
                    ' measures, and a ListMsCnt of 3 or 4 is then accepted, which tolerates one
                    ' extra measure.
                    [GLOBAL].TsMeasure = CShort(MyLen \ MeasureLen)
                    If [GLOBAL].ListMsCnt <> [GLOBAL].TsMeasure - 1 And [GLOBAL].ListMsCnt <> [GLOBAL].TsMeasure Then
                        MMControl1.Command = "Close"
                        SwOfPlLed()
                        Dim kqErrText As String = "Number of Measures is not the same as in the ChordDataList: " & CStr([GLOBAL].TsMeasure) & "," & CStr([GLOBAL].ListMsCnt) & "," & CStr(MyLen) & "," & CStr(MeasureLen)
                        MsgBox(kqErrText, MsgBoxStyle.Critical)
                        [GLOBAL].Testing = False
                        Me._CanGatOut_1.Enabled = False
                        LblHa.Text = "0"
                        LblPlayFrom.Text = "0"
                        CmdTestOut.Enabled = True
                    Else
                        ' The slider's range is counted in measures, so each measure of the opened
                        ' file can be selected.
                        Me._CanGatOut_1.Maximum = [GLOBAL].TsMeasure
                        LblInName.Text = "Ready To Play Output."
                        LblHa.Text = "0"
                        LblPlayFrom.Text = "0"
                        CmdTestOut.Enabled = True
                        CmdPlay.Enabled = True
                        Me._CanGatOut_1.Enabled = True
                    End If
                End If
                TimerSys.Enabled = False
            Else
                LblInName.Text = ""
                ' Errors are suppressed only around Kill, so a missing file does not stop the
                ' reset that follows.
                On Error Resume Next
                Kill(KqName2)
                On Error GoTo 0
                [GLOBAL].Testing = False
                Me._CanGatOut_1.Enabled = False
                LblHa.Text = "0"
                LblPlayFrom.Text = "0"
                CmdTestOut.Enabled = True
                Exit Sub
            End If
            CmdTestOut.Enabled = True
        Else
            LblInName.Text = ""
            MMControl1.Command = "Close"
            SwOfPlLed()
            ' As above, a failed delete is ignored so that the session state is still cleared.
            On Error Resume Next
            Kill(KqName2)
            On Error GoTo 0
            [GLOBAL].Testing = False
            Me._CanGatOut_1.Enabled = False
            LblHa.Text = "0"
            LblPlayFrom.Text = "0"
            CmdTestOut.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Concatenates the OEM id, the processor type as three digits, the processor count and the
    ''' reserved field as ten digits, so the text has at least 15 characters. LcPcNameR is then cut
    ''' to 15 characters, or padded by appending 1, 2, 3 and so on; for example, a 12-character name
    ''' would gain "123".
    ''' </summary>
    Sub GetLcPcNameR()
        GetSystemInfo(SystemInfo)
        Dim idOk As Short
        Dim idLen As Short
        Dim idText As String
        idOk = 1
        idText = Format(SystemInfo.dwOemID, "0")
        idText = idText & Format(SystemInfo.dwProcessorType, "000")
        idText = idText & Format(SystemInfo.dwNumberOrfProcessors, "0")
        idText = idText & Format(SystemInfo.dwReserved, "0000000000")
        idLen = Len(idText)
        If idOk > 0 And idLen > 0 Then
            LcPcName = idText
        Else
            LcPcName = "123456789101112"
        End If
        If Len(LcPcName) > 15 Then
            LcPcNameR = VB.Left(LcPcName, 15)
        Else
            LcPcNameR = LcPcName
        End If
        Dim digit As Short
        digit = 1
        Do While Len(LcPcNameR) < 15
            LcPcNameR = LcPcNameR & Format(digit, "0")
            digit = digit + 1
        Loop
    End Sub


	''' <summary>
	''' Marks initialization as done, clears the key-find info label on FrmGetML's default instance,
	''' then shows the main form's default instance.
	''' </summary>
	Private Sub Form_Initialize_Renamed()
        If Not InitWhndDone Then InitWhndDone = True
        FrmGetML.DefInstance.LblKeyFindInfo.Text = ""
        FrmMain.DefInstance.Show()
    End Sub
End Class
