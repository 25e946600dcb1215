Option Strict Off
Option Explicit On

''' <summary>
''' Trial dialog: this copy is not registered, and so many of its 30 trial runs are used. Only
''' "Continue trial" raises the count; closing it any other way leaves the count as it was, and the
''' caller in FrmMain then ends the program.
''' </summary>
Friend Class FrmConnect
	Inherits System.Windows.Forms.Form

#Region "Upgrade Support "
	Private Shared m_vb6FormDefInstance As FrmConnect
	Private Shared m_InitializingDefInstance As Boolean
	Public Shared Property DefInstance() As FrmConnect
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New FrmConnect()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As FrmConnect)
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region

	Public Sub CmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCancel.Click
		Dim Cnt As Short
		Cnt = Val(GetSetting(MyAppStr, "RegMakeCnt", "Cnt", "00"))
		SaveSetting(MyAppStr, "RegMakeCnt", "Cnt", CStr(Cnt + 1))
		Me.Hide()
	End Sub

	Private Sub FrmConnect_VisibleChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.VisibleChanged
		LblTrial.Text = "This copy is not registered." & vbLf & "Trial runs used: " & CStr(Val(GetSetting(MyAppStr, "RegMakeCnt", "Cnt", "00"))) & " of 30."
	End Sub

	''' <summary>
	''' Stand-in for the registration code, which is not part of this program: it gives -1, which no
	''' ten-digit stored pass equals, and therefore matches no pass.
	''' </summary>
	Public Function TinhAc2(ByVal MyInStr As String) As Integer
		TinhAc2 = -1
	End Function
End Class
