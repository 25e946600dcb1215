Option Strict Off
Option Explicit On

Partial Friend Class FrmMain
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	''' <summary>
	''' Only the first instance can become the default, because once m_vb6FormDefInstance is set,
	''' every later instance skips the whole check.
	''' </summary>
	Public Sub New()
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then
			' When the shared initializing flag is True, the new instance is adopted as default
			' without the entry point test.
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				' Assembly.EntryPoint is Nothing for an assembly without an entry point. The
				' resulting exception is swallowed, and no default instance is set.
				Try
					'For the start-up form, the first instance created is the default instance.
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		' This runs after InitializeComponent, so the controls declared below already exist when
		' it executes.
		Form_Initialize_Renamed()
	End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Components are released only on an explicit Dispose, not on the finalizer path. The base
        ' class is disposed in both cases.
        If Disposing Then
                If Not components Is Nothing Then
                    components.Dispose()
                End If
        End If
        MyBase.Dispose(Disposing)
	End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents CmdSaveAs As System.Windows.Forms.Button
    Public WithEvents CmdSave As System.Windows.Forms.Button
    Public WithEvents OptSty1 As System.Windows.Forms.RadioButton
    Public WithEvents OptSty2 As System.Windows.Forms.RadioButton
    Public WithEvents OptSty3 As System.Windows.Forms.RadioButton
    Public WithEvents OptSty4 As System.Windows.Forms.RadioButton
    Public WithEvents OptSty5 As System.Windows.Forms.RadioButton
    Public WithEvents CmdOpt3 As System.Windows.Forms.Button
    Public WithEvents CmdOpt2 As System.Windows.Forms.Button
    Public WithEvents CmdOpt1 As System.Windows.Forms.Button
    Public WithEvents CmdStop As System.Windows.Forms.Button
    Public WithEvents CmdPause As System.Windows.Forms.Button
#End Region

    ''' <summary>
    ''' This field is shared by all FrmMain instances and stays Nothing until the constructor picks
    ''' a default.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As FrmMain
    Private Shared m_InitializingDefInstance As Boolean

    ''' <summary>
    ''' The Windows Forms UI thread needs a single-threaded apartment, and STAThread supplies it.
    ''' </summary>
    <System.STAThread()> _
    Public Shared Sub Main()
        ' Reading My.Forms.FrmMain creates the default instance on first access. Application.Run
        ' shows it and runs the message loop until it closes.
        System.Windows.Forms.Application.Run(My.Forms.FrmMain)
    End Sub

    '== GLOBAL VARIABLES

    '== WORKING VARIABLES
    Dim OpenTypeIdx As Short = 1

    '=== FORM DEFINITION SUBS
    Dim MainDangInit As Boolean = True
    Dim NotShowChords As Boolean = False

    ''' <summary>
    ''' Array bounds are inclusive upper indices, so LblBackLevel holds three strings (0 to 2) and
    ''' LineMode holds six values (0 to 5).
    ''' </summary>
    Dim LblBackLevel(2) As String
    Dim LineMode(5) As Short

#Region "VARIABLES FOR SNS PICTURE EVENTS - Swithch Mouse"
    ''' <summary>
    ''' Each region below repeats one pattern: a handle field, a pressed flag, and constant bounds
    ''' Xo to X1 across and Yo to Y1 down.
    ''' </summary>
    Private SnPictWhnd As Integer
    Private SnBtIsDown As Short
    Const XoSn As Short = 50
    Const X1Sn As Short = 400
    Const YoSn As Short = 50
    Const Y1Sn As Short = 175
#End Region

#Region "VARIABLES FOR SBS PICTURE EVENTS - Black Mouse"
    Private SbPictWhnd As Integer
    Private SbBtIsDown As Short
    Const XoSb As Short = 65
    Const X1Sb As Short = 400
    Const YoSb As Short = 50
    Const Y1Sb As Short = 175
#End Region

#Region "VARIABLES FOR TNS PICTURE EVENTS - Track"
    Private TnPictWhnd As Integer
    Private TnBtIsDown As Short
    ''' <summary>
    ''' Example: the track box is 910 - 110 = 800 across and 210 - 55 = 155 down. The octave and
    ''' sound list regions repeat these exact bounds.
    ''' </summary>
    Const XoTn As Short = 110
    Const X1Tn As Short = 910
    Const YoTn As Short = 55
    Const Y1Tn As Short = 210
#End Region

#Region "VARIABLES FOR ONS PICTURE EVENTS - Octave"
    Private OnPictWhnd As Integer
    Private OnBtIsDown As Short
    Const XoOn As Short = 110
    Const X1On As Short = 910
    Const YoOn As Short = 55
    Const Y1On As Short = 210
#End Region

#Region "VARIABLES FOR SVS PICTURE EVENTS - Voice"
    Private SvPictWhnd As Integer
    Private SvBtIsDown As Short
    Const XoSv As Short = 25
    Const X1Sv As Short = 200
    Const YoSv As Short = 25
    Const Y1Sv As Short = 200
#End Region

#Region "VARIABLES FOR SOS PICTURE EVENTS - SoundList"
    Private SoPictWhnd As Integer
    Private SoBtIsDown As Short
    Const XoSo As Short = 110
    Const X1So As Short = 910
    Const YoSo As Short = 55
    Const Y1So As Short = 210
#End Region

#Region "VARIABLES FOR MVS PICTURE EVENTS - MPVolume"
    Private MvPictWhnd As Integer
    Private MvBtIsDown As Short
    Const XoMv As Short = 55
    Const X1Mv As Short = 210
    Const YoMv As Short = 55
    Const Y1Mv As Short = 210
#End Region

#Region "VARIABLES FOR O1S PICTURE EVENTS - M1Volume"
    Private O1PictWhnd As Integer
    Private O1BtIsDown As Short
    Const XoO1 As Short = 55
    Const X1O1 As Short = 210
    Const YoO1 As Short = 55
    Const Y1O1 As Short = 210
#End Region

#Region "VARIABLES FOR O2S PICTURE EVENTS - M2Volume"
    Private O2PictWhnd As Integer
    Private O2BtIsDown As Short
    Const XoO2 As Short = 55
    Const X1O2 As Short = 210
    Const YoO2 As Short = 55
    Const Y1O2 As Short = 210
#End Region

#Region "VARIABLES FOR RGS PICTURE EVENTS - RhythmVol"
    Private RgPictWhnd As Integer
    Private RgBtIsDown As Short
    ''' <summary>
    ''' The rhythm regions share the vertical range 50 to 170 but differ in width: 380, 950 and 270.
    ''' </summary>
    Const XoRg As Short = 50
    Const X1Rg As Short = 430
    Const YoRg As Short = 50
    Const Y1Rg As Short = 170
#End Region

#Region "VARIABLES FOR RVS PICTURE EVENTS - RhythmVol"
    Private RvPictWhnd As Integer
    Private RvBtIsDown As Short
    Const XoRv As Short = 100
    Const X1Rv As Short = 1050
    Const YoRv As Short = 50
    Const Y1Rv As Short = 170
#End Region

#Region "VARIABLES FOR RMS PICTURE EVENTS - RhythmMaster"
    Private RmPictWhnd As Integer
    Private RmBtIsDown As Short
    Const XoRm As Short = 50
    Const X1Rm As Short = 320
    Const YoRm As Short = 50
    Const Y1Rm As Short = 170
#End Region

#Region "VARIABLES FOR ACS PICTURE EVENTS - Accompaniment"
    Private AcPictWhnd As Integer
    Private AcBtIsDown As Short
    ''' <summary>
    ''' Accompaniment, entertainer, triple echo, karaoke, phases, profiles and browses all use the
    ''' same box, 75 to 890 across by 75 to 330 down.
    ''' </summary>
    Const XoAc As Short = 75
    Const X1Ac As Short = 890
    Const YoAc As Short = 75
    Const Y1Ac As Short = 330
#End Region

#Region "VARIABLES FOR ABS PICTURE EVENTS - Abdeck"
    Private AbPictWhnd As Integer
    Private AbBtIsDown As Short
    ''' <summary>
    ''' Abdeck and Acchold share identical bounds, 905 across by 190 down.
    ''' </summary>
    Const XoAb As Short = 95
    Const X1Ab As Short = 1000
    Const YoAb As Short = 60
    Const Y1Ab As Short = 250
#End Region

#Region "VARIABLES FOR HLS PICTURE EVENTS - Acchold"
    Private HlPictWhnd As Integer
    Private HlBtIsDown As Short
    Const XoHl As Short = 95
    Const X1Hl As Short = 1000
    Const YoHl As Short = 60
    Const Y1Hl As Short = 250
#End Region

#Region "VARIABLES FOR ETS PICTURE EVENTS - Entertainer"
    Private EtPictWhnd As Integer
    Private EtBtIsDown As Short
    Const XoEt As Short = 75
    Const X1Et As Short = 890
    Const YoEt As Short = 75
    Const Y1Et As Short = 330
#End Region

#Region "VARIABLES FOR TES PICTURE EVENTS - Triple Echo"
    Private TePictWhnd As Integer
    Private TeBtIsDown As Short
    Const XoTe As Short = 75
    Const X1Te As Short = 890
    Const YoTe As Short = 75
    Const Y1Te As Short = 330
#End Region

#Region "VARIABLES FOR MKS PICTURE EVENTS - Music Karaoke"
    Private MkPictWhnd As Integer
    Private MkBtIsDown As Short
    Const XoMk As Short = 75
    Const X1Mk As Short = 890
    Const YoMk As Short = 75
    Const Y1Mk As Short = 330
#End Region

#Region "VARIABLES FOR PRS PICTURE EVENTS - Phases"
    Private PrPictWhnd As Integer
    Private PrBtIsDown As Short
    Const XoPr As Short = 75
    Const X1Pr As Short = 890
    Const YoPr As Short = 75
    Const Y1Pr As Short = 330
#End Region

#Region "VARIABLES FOR LDS PICTURE EVENTS - Profiles"
    Private LdPictWhnd As Integer
    Private LdBtIsDown As Short
    Const XoLd As Short = 75
    Const X1Ld As Short = 890
    Const YoLd As Short = 75
    Const Y1Ld As Short = 330
#End Region

#Region "VARIABLES FOR BRS PICTURE EVENTS - Browses"
    Private BrPictWhnd As Integer
    Private BrBtIsDown As Short
    Const XoBr As Short = 75
    Const X1Br As Short = 890
    Const YoBr As Short = 75
    Const Y1Br As Short = 330
#End Region

#Region "VARIABLES FOR ESS PICTURE EVENTS - Control Volume"
    ''' <summary>
    ''' These volume controls keep their horizontal bounds in arrays with one slot per control:
    ''' three for ESS (0 to 2) and six for VSS (0 to 5).
    ''' </summary>
    Private DtmEs(2) As Single
    Private EsLmDown As Single
    Private EsPictXo(2) As Single, EsPictX1(2) As Single
    Private EsPictWhnd(2) As Integer
#End Region

#Region "VARIABLES FOR VSS PICTURE EVENTS - Control Volume"
    Private DtmVs(5) As Single
    Private VsLmDown As Single
    Private VsPictXo(5) As Single, VsPictX1(5) As Single
    Private VsPictWhnd(5) As Integer
#End Region

#Region "VARIABLES FOR HSS PICTURE EVENTS - Control Volume"
    Private DtmHs As Single
    Private HsLmDown As Single
    Private HsPictXo As Single, HsPictX1 As Single
    Private HsPictWhnd As Integer
    ''' <summary>
    ''' The HSS box starts at the origin and is 120 wide and 225 tall.
    ''' </summary>
    Const XoHs As Short = 0
    Const X1Hs As Short = 120
    Const YoHs As Short = 0
    Const Y1Hs As Short = 225
#End Region

#Region "VARIABLES FOR EXS PICTURE EVENTS - Exit"
    ''' <summary>
    ''' The exit and minimize regions have identical bounds, 30 to 210 by 25 to 230.
    ''' </summary>
    Const XoEx As Short = 30
    Const X1Ex As Short = 210
    Const YoEx As Short = 25
    Const Y1Ex As Short = 230

    Private ExPictWhnd As Integer
#End Region

#Region "VARIABLES FOR MIS PICTURE EVENTS - Minimize"
    Const XoMi As Short = 30
    Const X1Mi As Short = 210
    Const YoMi As Short = 25
    Const Y1Mi As Short = 230

    Private MiPictWhnd As Integer
#End Region

#Region "VARIABLES FOR SHOWING CHORDS PICTURE EVENTS"
    ''' <summary>
    ''' XtCh and YtCh are both 165, the same as XoCh. The chord box spans 1035 across and 175 down.
    ''' </summary>
    Const XtCh As Short = 165
    Const YtCh As Short = 165
    Const RtCh As Short = 100
    Const XoCh As Short = 165
    Const X1Ch As Short = 1200
    Const YoCh As Short = 100
    Const Y1Ch As Short = 275

    Private ChPictWhnd As Integer
#End Region

#Region "VARIABLES FOR SETTINGS PICTURE EVENTS"
    ''' <summary>
    ''' The point (320, 330) lies inside the settings box, which runs from 130 to 430 on both axes.
    ''' </summary>
    Const XoSt As Short = 130
    Const YoSt As Short = 130
         Const XtSt As Short = 320
    Const YtSt As Short = 330
     Const RtSt As Short = 200
    Const X1St As Short = 430
    Const Y1St As Short = 430
    Private StPictWhnd As Integer
#End Region

#Region "VARIABLES FOR PICTURE PLAY BUTTON PICTURE EVENTS"
    ''' <summary>
    ''' The play region has only a point (412, 412) and RtPl of 300, with no box constants.
    ''' </summary>
    Const XtPl As Short = 412
    Const YtPl As Short = 412
    Const RtPl As Short = 300
    Private PlPictWhnd As Integer
#End Region

#Region "VARIABLES FOR PICTURE PAUSE BUTTON PICTURE EVENTS"
    Private PaPictWhnd As Integer
#End Region

    '=== CHECK BUTTONS DOWN EVENTS
    Dim LeveIsDown As Short, EchoIsDown As Short, VolsIsDown As Short, HScrIsDown As Short, ExitIsDown As Short, MiniIsDown As Short, ShChIsDown As Short
    Dim PlayIsDown As Short, PausIsDown As Short, StopIsDown As Short
    Dim InitWhndDone As Short

    '=== BNG BUTTONS COLORS
    Const SoBColor As Short = 5
    Dim iBColor As Short
    Dim BngBColor(5) As Integer
    Dim P1OffColor As Integer
    Dim LineXo As Single
    'Led Visual System
    Dim OldLedIdx As Integer, TicPerLed As Integer
    ''' <summary>
    ''' LedOnColor holds seven entries (0 to 6), while LedOfColor is a single constant.
    ''' </summary>
    Dim SoLed As Integer, LedOnColor(6) As Integer
    Const LedOfColor As Integer = &H808080

    '=== DA BAO SAVE
    Dim DaBaoSave As Short, DaBaoChord As Short

    '=== TESTOUT VARIABLES
    Dim HcDrum As Integer
    ''' <summary>
    ''' TestNote has nine Byte slots (0 to 8). Assigning a value outside 0 to 255 raises an overflow
    ''' exception under default checked arithmetic.
    ''' </summary>
    Dim TestCh As Byte, T2Cnt As Byte, HcNote As Integer, TestNote(8) As Byte

    ''' <summary>
    ''' hMidiOutT holds two values (0 and 1), and ColorTab holds fifteen (0 to 14).
    ''' </summary>
    Dim hMidiOutT(1) As Integer, Color2Ok As Short
    Dim ColorTab(14) As Integer, Tempo As Short, LowLv As Short
    ''' <summary>
    ''' The As String clause applies to both names, so BngGm and BngKh are each 29-element string
    ''' arrays (0 to 28).
    ''' </summary>
    Dim BngGm(28), BngKh(28) As String, StrTime As String = ""

    'System Fomt
    Dim FixSysFontOk As Short

#Region "Reading-Writing port variables"
    ''' <summary>
    ''' Int32 is the same type as Integer, a 32-bit signed value.
    ''' </summary>
    Dim SerialValue As Int32
#End Region

End Class
