' Handles mouse releases on the five program-number labels of the main form, plus two small
' helpers. A release with any button but the right one does three things in order: it records the
' clicked slot, its channel and its current program in shared variables, picks the melodic or drum
' picture on the instrument list form, and then shows that form. Because the variables are set
' first, they already hold the new values when the list opens. A right-button release instead
' stops the MIDI timer, switches notes off and closes the first output handle. A second timer
' pumps the message queue.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Friend Class FrmMain
	Inherits System.Windows.Forms.Form
	
	Private Sub _LblProgNum_0_MouseUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _LblProgNum_0.MouseUp
		
		' MouseButtons values are bit flags, so dividing by &H100000 turns Left (&H100000) into 1,
		' Right (&H200000) into 2 and Middle (&H400000) into 4; only 2 takes the stop branch, and
		' every other button opens the list.
		Dim BoutonNum As Short = eventArgs.Button \ &H100000
		Dim cpt As Short = 0
		Dim nReturnVal As Integer
		
		If BoutonNum <> 2 Then
			' The slot number stored is one-based, so label 0 gives 1 and label 4 gives 5, while
			' the arrays below are indexed with the zero-based cpt within the current section
			' GlSectNo.
			InstToChange = cpt + 1
			ChToChange = ChVal(GlSectNo, cpt)
			InIdx = ProgNum(GlSectNo, cpt)
			' Zero-based channel 9 is General MIDI channel 10, and in either branch exactly one of
			' the two pictures is left visible.
			If ChToChange = 9 Then ' // "9" is for drum channel
				FrmInstList.DefInstance._Image1_0.Visible = False
				FrmInstList.DefInstance._Image1_1.Visible = True
			Else
				FrmInstList.DefInstance._Image1_0.Visible = True
				FrmInstList.DefInstance._Image1_1.Visible = False
			End If
			FrmInstList.DefInstance.Show()
		Else
			' //stop generating
			TimerMidi.Enabled = False
			' The timer is disabled first, then notes are switched off, and only then is handle 0
			' of hMidiOutT closed; the close result is only stored in nReturnVal.
			Call SetNotesOff()
			nReturnVal = midiOutClose(hMidiOutT(0)) ' // from _midi port in_
		End If
	End Sub
	''' <summary>
	''' Labels 1 to 4 repeat the handler for label 0 with cpt fixed to their own index, so any
	''' change to the click logic has to be made in all five.
	''' </summary>
	Private Sub _LblProgNum_1_MouseUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _LblProgNum_1.MouseUp
		
		Dim BoutonNum As Short = eventArgs.Button \ &H100000
		Dim cpt As Short = 1
		Dim nReturnVal As Integer
		
		If BoutonNum <> 2 Then
			InstToChange = cpt + 1
			ChToChange = ChVal(GlSectNo, cpt)
			InIdx = ProgNum(GlSectNo, cpt)
			If ChToChange = 9 Then ' "9" is for drum channel
				FrmInstList.DefInstance._Image1_0.Visible = False
				FrmInstList.DefInstance._Image1_1.Visible = True
			Else
				FrmInstList.DefInstance._Image1_0.Visible = True
				FrmInstList.DefInstance._Image1_1.Visible = False
			End If
			FrmInstList.DefInstance.Show()
		Else
			' //stop generating
			TimerMidi.Enabled = False
			Call SetNotesOff()
			nReturnVal = midiOutClose(hMidiOutT(0)) ' // from _midi port in_
		End If
	End Sub
	Private Sub _LblProgNum_2_MouseUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _LblProgNum_2.MouseUp
		
		Dim BoutonNum As Short = eventArgs.Button \ &H100000
		Dim cpt As Short = 2
		Dim nReturnVal As Integer
		
		If BoutonNum <> 2 Then
			InstToChange = cpt + 1
			ChToChange = ChVal(GlSectNo, cpt)
			InIdx = ProgNum(GlSectNo, cpt)
			If ChToChange = 9 Then ' "9" is for drum channel
				FrmInstList.DefInstance._Image1_0.Visible = False
				FrmInstList.DefInstance._Image1_1.Visible = True
			Else
				FrmInstList.DefInstance._Image1_0.Visible = True
				FrmInstList.DefInstance._Image1_1.Visible = False
			End If
			FrmInstList.DefInstance.Show()
		Else
			' //stop generating
			TimerMidi.Enabled = False
			Call SetNotesOff()
			nReturnVal = midiOutClose(hMidiOutT(0)) ' // from _midi port in_
		End If
	End Sub
	Private Sub _LblProgNum_3_MouseUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _LblProgNum_3.MouseUp
		
		Dim BoutonNum As Short = eventArgs.Button \ &H100000
		Dim cpt As Short = 3
		Dim nReturnVal As Integer
		
		If BoutonNum <> 2 Then
			InstToChange = cpt + 1
			ChToChange = ChVal(GlSectNo, cpt)
			InIdx = ProgNum(GlSectNo, cpt)
			If ChToChange = 9 Then ' "9" is for drum channel
				FrmInstList.DefInstance._Image1_0.Visible = False
				FrmInstList.DefInstance._Image1_1.Visible = True
			Else
				FrmInstList.DefInstance._Image1_0.Visible = True
				FrmInstList.DefInstance._Image1_1.Visible = False
			End If
			FrmInstList.DefInstance.Show()
		Else
			' //stop generating
			TimerMidi.Enabled = False
			Call SetNotesOff()
			nReturnVal = midiOutClose(hMidiOutT(0)) ' // from _midi port in_
		End If
	End Sub
	Private Sub _LblProgNum_4_MouseUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _LblProgNum_4.MouseUp
		
		Dim BoutonNum As Short = eventArgs.Button \ &H100000
		Dim cpt As Short = 4
		Dim nReturnVal As Integer
		
		If BoutonNum <> 2 Then
			InstToChange = cpt + 1
			ChToChange = ChVal(GlSectNo, cpt)
			InIdx = ProgNum(GlSectNo, cpt)
			If ChToChange = 9 Then ' "9" is for drum channel
				FrmInstList.DefInstance._Image1_0.Visible = False
				FrmInstList.DefInstance._Image1_1.Visible = True
			Else
				FrmInstList.DefInstance._Image1_0.Visible = True
				FrmInstList.DefInstance._Image1_1.Visible = False
			End If
			FrmInstList.DefInstance.Show()
		Else
			' //stop generating
			TimerMidi.Enabled = False
			Call SetNotesOff()
			nReturnVal = midiOutClose(hMidiOutT(0)) ' // from _midi port in_
		End If
	End Sub
	Private Sub BtInPath_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtInPath.Click
		' The path button reuses the browse handler, passing its own sender and arguments on
		' unchanged.
		Call CmdBrowse_Click(eventSender, eventArgs)
	End Sub
	
	''' <summary>
	''' DoEvents runs on each tick of TimerSys, so the timer's interval sets how often pending
	''' window messages are processed while it is enabled.
	''' </summary>
	Private Sub TimerSys_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TimerSys.Tick
		'//to give the opportunity to check mouse click in Instrument List, in FrmInst.frm
		'//with this, all  app is more fluid but consumes more CPU (from 9%, to 21%)
		System.Windows.Forms.Application.DoEvents()
	End Sub
End Class
