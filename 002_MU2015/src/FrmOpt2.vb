' An options dialog where the user picks one of four modes and a section length, which are written
' to shared values when OK is pressed. On activation it reads the current mode number from its Tag
' and preselects the matching option and the stored combo index. Every exit path hides the form
' instead of closing it, so the single default instance keeps its state for the next showing.
Option Strict Off
Option Explicit On
Friend Class FrmOpt2
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Shared default instance, rebuilt by DefInstance whenever it is missing or disposed.
	''' </summary>
	Private Shared m_vb6FormDefInstance As FrmOpt2
	Private Shared m_InitializingDefInstance As Boolean

	Public Sub New()
		MyBase.New()
		' A new form becomes the default instance only while DefInstance is creating it, or when
		' its type declares the program's entry point; a failed entry-point lookup is ignored.
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				Try
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		InitializeComponent()
	End Sub

	Public Shared Property DefInstance() As FrmOpt2
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New FrmOpt2()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As FrmOpt2)
			m_vb6FormDefInstance = Value
		End Set
	End Property
	
	Private Sub CmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCancel.Click
		Me.Hide()
	End Sub
	
	Private Sub CmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOk.Click
		' Each checked option overwrites AccMode in turn, so the later test wins if more than one
		' is set.
		If OptMixing2.Checked Then
			AccMode = 4
		End If
		If OptComplex2.Checked Then
			AccMode = 3
		End If
		If OptNormal2.Checked Then
			AccMode = 2
		End If
		If OptSimple2.Checked Then
			AccMode = 1
		End If
		
		' The main form's label is updated at once from the new mode.
		FrmMain.DefInstance.LblMix.Text = BngAccMode(AccMode)
		
        nSectLenIdx = CmbSectLen.SelectedIndex
		DefInstance.Hide()
	End Sub
	Private Sub FrmOpt2_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
		Dim tg As String
		Dim k As Short
		
		tg = DefInstance.Tag
		
		If tg <> vbNullString Then
			On Error Resume Next
            ' If Tag is not numeric, the conversion error is skipped, k stays 0 and no option is
            ' checked.
            k = tg
			If k = 1 Then
				OptSimple2.Checked = True
				OptSimple2.Focus()
			End If
			If k = 2 Then
				OptNormal2.Checked = True
				OptNormal2.Focus()
			End If
			If k = 3 Then
				OptComplex2.Checked = True
				OptComplex2.Focus()
			End If
			If k = 4 Then
				OptMixing2.Checked = True
				OptMixing2.Focus()
			End If
            ' A stored index past the end of the list falls back to index 1.
            If CmbSectLen.Items.Count > nSectLenIdx Then
                CmbSectLen.SelectedIndex = nSectLenIdx
            Else
                CmbSectLen.SelectedIndex = 1
            End If
            CmbSectLen.Refresh()
            On Error GoTo 0
		End If
	End Sub
	
    Private Sub FrmOpt2_Deactivate(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Deactivate
        Me.Hide()
    End Sub
	
	Private Sub FrmOpt2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		' Enter (13) acts as OK and Escape (27) as Cancel.
		If KeyAscii = 13 Then
			CmdOk_Click(CmdOk, New System.EventArgs())
		ElseIf KeyAscii = 27 Then 
			Me.Hide()
		End If
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
    End Sub
	
	Private Sub FrmOpt2_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.LostFocus
        Me.Hide()
	End Sub
	
	Private Sub FrmOpt2_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
		Dim Cancel As Boolean = eventArgs.Cancel
		' Cancelling the close and hiding the form keeps the default instance from being disposed.
		Cancel = True
		Me.Hide()
		eventArgs.Cancel = Cancel
	End Sub
End Class
