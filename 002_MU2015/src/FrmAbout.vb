Option Strict Off
Option Explicit On

''' <summary>
''' About window: the program's name, version and serial. Only ever hidden, like FrmOpt1; at
''' start FrmMain shows it titled "Loading, Please wait ..." and puts the title back.
''' </summary>
Friend Class FrmAbout
	Inherits System.Windows.Forms.Form

#Region "Upgrade Support "
	Private Shared m_vb6FormDefInstance As FrmAbout
	Private Shared m_InitializingDefInstance As Boolean
	Public Shared Property DefInstance() As FrmAbout
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New FrmAbout()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As FrmAbout)
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region

	Private Sub CmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOk.Click
		Me.Hide()
	End Sub

	' ThisSNo is known only after FrmMain has read the serial, so the labels are filled on each show
	' and when FrmMain puts the title back after loading.
	Private Sub FrmAbout_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.VisibleChanged, MyBase.Activated, MyBase.TextChanged
		LblVersion.Text = "Version " & CStr(ThisVersion)
		LblSerial.Text = "Serial No: " & ThisSNo
	End Sub

	Private Sub FrmAbout_Deactivate(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Deactivate
		Me.Hide()
	End Sub
End Class
