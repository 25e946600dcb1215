' Dialog for choosing one of three load modes, kept as a single reused instance. DefInstance
' creates the form on first use or after it has been disposed. A caller may put 0, 1 or 2 in its
' Tag before showing it, and Activated then preselects that option. OK turns the checked option
' into LoadModeIdx and shows the matching BngLoadMode text on the main form, while cancel, Escape,
' focus loss, deactivation and closing all just hide it.
Option Strict Off
Option Explicit On

Friend Class FrmOpt1
	Inherits System.Windows.Forms.Form
	
#Region "Upgrade Support "
	Private Shared m_vb6FormDefInstance As FrmOpt1
	Private Shared m_InitializingDefInstance As Boolean
	Public Shared Property DefInstance() As FrmOpt1
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New FrmOpt1()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As FrmOpt1)
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region
	
	Private Sub CmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCancel.Click
		Me.Hide()
	End Sub
	
	Private Sub CmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOk.Click
		
		LoadModeIdx = 2 ' // Complex Mode
		' Complex (2) is the fallback when neither other option is checked; the later tests
		' override it, so with OptMixing checked the index ends as 1.
		If OptSimple.Checked = True Then LoadModeIdx = 0
		If OptMixing.Checked = True Then LoadModeIdx = 1
		
		FrmMain.DefInstance.LblMode.Text = BngLoadMode(LoadModeIdx)
		
		DefInstance.Hide()
	End Sub
	
	Private Sub FrmOpt1_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
		
		Dim ButtonPressed As Short
		Dim TagStr As String
		
		'//Called from Menu
		TagStr = DefInstance.Tag
		If TagStr <> "" Then
			' If Tag does not convert to a Short, the assignment is skipped and ButtonPressed
			' keeps its default 0, so Simple is selected; a value outside 0 to 2 leaves the
			' current choice unchanged.
			On Error Resume Next
			ButtonPressed = CShort(TagStr)
			
			If ButtonPressed = 0 Then
				OptSimple.Checked = True
				OptSimple.Focus()
			End If
			If ButtonPressed = 1 Then
				OptMixing.Checked = True
				OptMixing.Focus()
			End If
			If ButtonPressed = 2 Then
				OptComplex.Checked = True
				OptComplex.Focus()
			End If
			
			On Error GoTo 0
		End If
		
	End Sub
	
	Private Sub FrmOpt1_Deactivate(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Deactivate
		Me.Hide()
	End Sub
	
	Private Sub FrmOpt1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		' Keys.Return and Keys.Escape equal the character codes 13 and 27, so Enter confirms and
		' Escape cancels.
		If KeyAscii = System.Windows.Forms.Keys.Return Then
			Call CmdOk_Click(CmdOk, New System.EventArgs())
		ElseIf KeyAscii = System.Windows.Forms.Keys.Escape Then 
			Me.Hide()
		End If
		
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub FrmOpt1_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.LostFocus
		Me.Hide()
	End Sub
	
	Private Sub FrmOpt1_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
		Dim Cancel As Short = eventArgs.Cancel
		' Cancelling the close keeps the form undisposed, so DefInstance returns the same object,
		' with its option state, the next time.
		Cancel = True
		Me.Hide()
		eventArgs.Cancel = Cancel
	End Sub
End Class
