' Declares the main form's controls as public WithEvents fields: buttons, list boxes, text boxes,
' a picture box, labels, four Windows Forms timers and an ActiveX multimedia control. Because each
' field is WithEvents, a handler that names it in a Handles clause is attached when a control is
' assigned to the field and detached when the field is reassigned. Until a control is assigned,
' the field is Nothing.
Partial Friend Class FrmMain
Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    ''' <summary>
    ''' Since these fields are Public, any code holding a FrmMain instance can read or replace them,
    ''' not only the form's own code.
    ''' </summary>
    Public WithEvents CmdPlay As System.Windows.Forms.Button
    Public WithEvents PicMidiUtility As System.Windows.Forms.PictureBox
    Public WithEvents CmdAbout As System.Windows.Forms.Button
    Public WithEvents CmdHelp As System.Windows.Forms.Button
    Public WithEvents CmdMake As System.Windows.Forms.Button
    Public WithEvents CmdChords As System.Windows.Forms.Button
    Public WithEvents CmdStyles As System.Windows.Forms.Button
    Public WithEvents CmdProceed As System.Windows.Forms.Button
    Public WithEvents CmdLoadIn As System.Windows.Forms.Button
    Public WithEvents CmdBrowse As System.Windows.Forms.Button
    Public WithEvents CmdLoadSet As System.Windows.Forms.Button
    Public WithEvents CmdSaveSet As System.Windows.Forms.Button
    Public WithEvents CmdResetI As System.Windows.Forms.Button
    Public WithEvents CmdResetV As System.Windows.Forms.Button
    Public WithEvents CmdResetM As System.Windows.Forms.Button
    Public WithEvents LstSections As System.Windows.Forms.ListBox
    ''' <summary>
    ''' Windows Forms timers raise Tick on the UI thread through the message loop, so their handlers
    ''' can touch these controls directly. A handler that blocks holds up the other timers and all
    ''' user input.
    ''' </summary>
    Public WithEvents TimerCr2 As System.Windows.Forms.Timer
    Public WithEvents TimerOnLine As System.Windows.Forms.Timer
    Public WithEvents TimerCr1 As System.Windows.Forms.Timer
    Public WithEvents CmdTestOut As System.Windows.Forms.Button
    Public WithEvents LstEcho As System.Windows.Forms.ListBox
    Public WithEvents TimerMess As System.Windows.Forms.Timer
    Public WithEvents CmdMessage As System.Windows.Forms.Button
    Public WithEvents LstHa As System.Windows.Forms.ListBox
    ''' <summary>
    ''' This ActiveX control is hosted through a generated AxHost wrapper, so the registered MCI
    ''' multimedia control must be present at run time.
    ''' </summary>
    Public WithEvents MMControl1 As AxMCI.AxMMControl
    Public WithEvents TimerMidi As System.Windows.Forms.Timer
    Public WithEvents TxtOutName As System.Windows.Forms.TextBox
    Public WithEvents TxtInName As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The _0 to _4 labels are five separate fields, not an array. Code that works with them by
    ''' index has to select each field itself.
    ''' </summary>
    Public WithEvents _LblStyLeds_0 As System.Windows.Forms.Label
    Public WithEvents _LblStyLeds_1 As System.Windows.Forms.Label
    Public WithEvents _LblStyLeds_2 As System.Windows.Forms.Label
    Public WithEvents _LblStyLeds_3 As System.Windows.Forms.Label
    Public WithEvents _LblStyLeds_4 As System.Windows.Forms.Label
    Public WithEvents LblSwPoints As System.Windows.Forms.Label
    ''' <summary>
    ''' Field declaration order sets neither display order nor tab order, so declaring the style
    ''' labels out of index order has no effect.
    ''' </summary>
    Public WithEvents _LblStyle_0 As System.Windows.Forms.Label
    Public WithEvents _LblStyle_4 As System.Windows.Forms.Label
    Public WithEvents _LblStyle_3 As System.Windows.Forms.Label
    Public WithEvents _LineMode_4 As System.Windows.Forms.Label
    Public WithEvents _LineMode_3 As System.Windows.Forms.Label
    Public WithEvents _LineMode_2 As System.Windows.Forms.Label
    Public WithEvents _LineMode_1 As System.Windows.Forms.Label
    Public WithEvents _LineMode_0 As System.Windows.Forms.Label
    Public WithEvents _LblInstM_0 As System.Windows.Forms.Label
    Public WithEvents LblHa As System.Windows.Forms.Label
    Public WithEvents _LblInstM_4 As System.Windows.Forms.Label
    Public WithEvents _LblInstM_3 As System.Windows.Forms.Label
    Public WithEvents _LblInstM_2 As System.Windows.Forms.Label
    Public WithEvents _LblInstM_1 As System.Windows.Forms.Label
    Public WithEvents _LblProgNum_4 As System.Windows.Forms.Label
    Public WithEvents _LblProgNum_3 As System.Windows.Forms.Label
    Public WithEvents _LblProgNum_2 As System.Windows.Forms.Label
    Public WithEvents _LblProgNum_1 As System.Windows.Forms.Label
    Public WithEvents _LblProgNum_0 As System.Windows.Forms.Label
    Public WithEvents _LblStyle_2 As System.Windows.Forms.Label
    Public WithEvents _LblStyle_1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Only index 2 of this label series is declared here.
    ''' </summary>
    Public WithEvents _LblGMCode_2 As System.Windows.Forms.Label
#End Region 
End Class
