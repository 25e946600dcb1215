' Starts MUmain.exe from the current C drive directory, stamping it first if it has not been
' stamped. On Shown, the form exits if another copy is already running, then reads the last two
' bytes of MUmain.exe. If both bytes are nonzero, it only starts the program. Otherwise DoFirstRun
' appends a two-byte serial, resets a registry counter, may run Styles.exe, shows the FrmReadM
' dialog modally and then starts MUmain.exe. Every path ends the process with End.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Friend Class frmStart
	Inherits System.Windows.Forms.Form
    Dim MyExeName As String
    '  ======================================================
    <STAThread()> Public Shared Sub Main()
        Application.Run(My.Forms.frmStart)
    End Sub

    '  ======================================================
#Region "Upgrade Support "
	Private Shared m_vb6FormDefInstance As frmStart
	Private Shared m_InitializingDefInstance As Boolean
	Public Shared Property DefInstance() As frmStart
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmStart()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As frmStart)
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region
    Private Sub DoFirstRun()
        Dim RanONum As Long
        Dim SerialNum As Integer
        Dim NewNum As Short
        Dim LoByte As Byte
        Dim HiByte As Byte
        Dim InstallStyles As Boolean
        MyAppStr = "MuX6V10Light " & Format(ThisVersion, "0000")
        Dim StrSNO As String
        StrSNO = GetSetting(MyAppStr, "RegSNStr", "StrSNO", "0")  'Read SN
        InstallStyles = False
        SerialNum = CInt(StrSNO)
        ' Splits the stored serial into two bytes: 513 gives HiByte 2 and LoByte 1. A missing
        ' setting reads as 0, which gives two zero bytes, so a new pair is drawn.
        HiByte = SerialNum \ 256
        LoByte = SerialNum Mod 256
        If HiByte = 0 Or LoByte = 0 Then
            InstallStyles = True
            Randomize()
            Do While HiByte = 0 Or LoByte = 0
                ' Rnd lies in [0,1), so NewNum runs from 1 to 32767 and HiByte from 0 to 127. The
                ' loop repeats until neither byte is 0.
                NewNum = CShort(Int(32767 * Rnd() + 1))
                HiByte = NewNum \ 256
                LoByte = NewNum Mod 256
            Loop
        End If
        FileOpen(2, MyExeName, OpenMode.Binary, OpenAccess.Write, OpenShare.LockRead)
        RanONum = LOF(2)
        ' Binary positions are 1-based, so writing at LOF+1 and LOF+2 appends the pair.
        ' frmStart_Shown reads them back as the last two bytes and skips DoFirstRun from then on.
        FilePut(2, HiByte, RanONum + 1)
        FilePut(2, LoByte, RanONum + 2)
        Reset()
        FileClose()
        '  *****Clear Register
        SaveSetting(MyAppStr, "RegTsCntStr", "StrTestCnt", "0")  'Test Init
        If Not InstallStyles Then
            Dim FileName As String
            ' Any six-character .sty name in the current directory counts as styles already
            ' installed.
            FileName = Dir("??????.sty")
            If FileName = "" Then InstallStyles = True
        End If
        If InstallStyles Then
            On Error GoTo StyOutErr
            Shell("Styles.exe /Y", AppWinStyle.NormalFocus)
            On Error GoTo 0
        End If
        FrmReadM.DefInstance.ShowDialog()
        On Error GoTo NoMUErr
        Shell("MUmain.exe", AppWinStyle.NormalFocus)
        End
NoMUErr: MsgBox("Cannot start MUmain.exe", MsgBoxStyle.Critical)
        End
StyOutErr: MsgBox("Cannot start Styles.exe", MsgBoxStyle.Critical)
        End
    End Sub

    Private Sub frmStart_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim StrCur As String
        Dim FileLen As Long
        Dim byte1 As Byte
        Dim byte2 As Byte
        ' UBound above 0 means at least two processes share this name, so a second launch ends at
        ' once.
        If UBound(Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)) > 0 Then End
        StrCur = CurDir("C"c)
        MyExeName = StrCur + "\MUmain.exe"
        FileOpen(1, MyExeName, OpenMode.Binary, OpenAccess.Read, OpenShare.LockWrite)
        FileLen = LOF(1)
        FileGet(1, byte1, FileLen - 1)
        FileGet(1, byte2, FileLen)
        FileClose(1)
        If byte1 <> 0 And byte2 <> 0 Then
            On Error GoTo NoMU
            Shell("MUmain.exe", AppWinStyle.NormalFocus)
        Else
            DoFirstRun()
            On Error GoTo NoMU
            Shell("MUmain.exe", AppWinStyle.NormalFocus)
        End If
        End
NoMU:   MsgBox("Cannot start MUmain.exe", MsgBoxStyle.Critical)
        End
    End Sub
End Class
