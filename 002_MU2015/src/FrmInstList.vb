' A pick dialog that fills one list box with 129 entries from BngInst, or from BngDrum when the
' shared ChToChange is 9, and preselects the shared InIdx each time it is activated. OK stores the
' selected index in OutIdx and, when InstToChange is positive, also in ProgNum for GlSectNo and on
' the matching FrmMain label. Cancel, deactivation and closing all set OutIdx back to InIdx. The
' form is hidden rather than closed, so the shared default instance stays reusable.
Option Strict Off
Option Explicit On
Friend Class FrmInstList
	Inherits System.Windows.Forms.Form
	
	Public Sub New()
		MyBase.New()
		' Whichever instance DefInstance creates, or the first one created when this form is the
		' entry point's type, becomes the shared default; reflection errors are ignored.
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				Try
					'For the start-up form, the first instance created is the default instance.
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		InitializeComponent()
	End Sub
	
	Private Shared m_vb6FormDefInstance As FrmInstList
	Private Shared m_InitializingDefInstance As Boolean
	Public Shared Property DefInstance() As FrmInstList
		Get
			' Rebuilds the default once it is disposed; the flag makes the constructor register
			' the new instance.
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New FrmInstList()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As FrmInstList)
			m_vb6FormDefInstance = Value
		End Set
	End Property
	
	''' <summary>
	''' Record which list is loaded, so Activated only rebuilds the items when switching between the
	''' two lists.
	''' </summary>
	Dim IsInstList As Short
	Dim IsProgList As Short
	Private Sub MakeInstList()
		
		Dim Count As Short
		' 0 To 128 adds 129 items, so a list index equals the array index.
		For Count = 0 To 128
			LstInst.Items.Add(BngInst(Count))
		Next Count
		
		IsInstList = True
		IsProgList = False
	End Sub
	
	
	
	Private Sub MakeProgList()
		
		Dim Count As Short
		For Count = 0 To 128
			LstInst.Items.Add(BngDrum(Count))
		Next Count
		
		IsInstList = False
		IsProgList = True
		
	End Sub
	
	
	Private Sub CmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOk.Click
		
		Dim V As Short
		
		OutIdx = LstInst.SelectedIndex
		
		' InstToChange is 1-based, and 0 means no slot: 3 gives V = 2, ProgNum(GlSectNo, 2) and
		' _LblProgNum_2.
		If InstToChange > 0 Then
			
			V = InstToChange - 1
			InstToChange = 0
			ProgNum(GlSectNo, V) = OutIdx
			
			If V = 0 Then FrmMain.DefInstance._LblProgNum_0.Text = Format(OutIdx, "0")
			If V = 1 Then FrmMain.DefInstance._LblProgNum_1.Text = Format(OutIdx, "0")
			If V = 2 Then FrmMain.DefInstance._LblProgNum_2.Text = Format(OutIdx, "0")
			If V = 3 Then FrmMain.DefInstance._LblProgNum_3.Text = Format(OutIdx, "0")
			If V = 4 Then FrmMain.DefInstance._LblProgNum_4.Text = Format(OutIdx, "0")
			
		End If
		
		Me.Hide()
		
	End Sub
	
	Private Sub CmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCancel.Click
		
		OutIdx = InIdx
		
		InstToChange = 0
		
		Me.Hide()
	End Sub
	
	Private Sub FrmInstList_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
		
		LstInst.Focus()
		
		If ChToChange <> 9 Then
			FrmInstList.DefInstance.Text = "Instrument List:"
			If Not IsInstList Then
				LstInst.Items.Clear()
				Call MakeInstList()
			End If
		Else
			FrmInstList.DefInstance.Text = "Drum Kit Programs:"
			If Not IsProgList Then
				LstInst.Items.Clear()
				Call MakeProgList()
			End If
		End If
		
		' InIdx must lie in -1 to 128, or setting SelectedIndex throws.
		LstInst.SelectedIndex = InIdx
		
	End Sub
	
	Private Sub FrmInstList_Deactivate(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Deactivate
		
		Call CmdCancel_Click(CmdCancel, New System.EventArgs())
		
	End Sub
	
	Private Sub FrmInstList_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
		
		Dim Cancel As Boolean = eventArgs.Cancel
		
		' Cancelling the close keeps this instance alive.
		Cancel = True
		Me.Hide()
		
		eventArgs.Cancel = Cancel
	End Sub
	
	
	Private Sub LstInst_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LstInst.DoubleClick
		
		Call CmdOk_Click(CmdOk, New System.EventArgs())
		
	End Sub
	
	Private Sub LstInst_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles LstInst.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		' Enter (key code 13) acts like the OK button.
		If KeyCode = 13 Then Call CmdOk_Click(CmdOk, New System.EventArgs())
	End Sub
	
End Class
