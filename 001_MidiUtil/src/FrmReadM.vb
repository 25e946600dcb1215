' Shows a dialog that checks for a readme file in the current directory on each timer tick. It
' refuses to close while the label is empty. After ten checks the label reads Time Out, so the
' form can close even without the file. DefInstance keeps one shared form and builds a new one
' once the old one is disposed.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Friend Class FrmReadM
	Inherits System.Windows.Forms.Form
#Region "Upgrade Support "
	Private Shared m_vb6FormDefInstance As FrmReadM
	Private Shared m_InitializingDefInstance As Boolean
	Public Shared Property DefInstance() As FrmReadM
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New FrmReadM()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As FrmReadM)
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region

	Sub TestReadMeFile()
        Dim ReadMeName As String
        ' Dir returns an empty string when nothing matches, so the label stays empty until the
        ' file appears.
        ReadMeName = Dir("StReadMe.txt")
        LblTest.Text = ReadMeName
	End Sub

	Private Sub FrmReadM_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim Cancel As Short = eventArgs.Cancel
        ' ReadMe file must be present
        If LblTest.Text = "" Then Cancel = -1
		eventArgs.Cancel = Cancel
	End Sub

    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        Static TimeCount As Short
        ' The Static counter lives across ticks, so the file is checked at most ten times per form
        ' lifetime.
        If TimeCount < 10 Then
            TimeCount = TimeCount + 1
            TestReadMeFile()
        Else
            LblTest.Text = "Time Out"
            Timer1.Enabled = False
        End If
    End Sub
End Class
