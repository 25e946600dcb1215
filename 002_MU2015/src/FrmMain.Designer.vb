Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Public WithEvents _LblGMCode_1 As System.Windows.Forms.Label
    Public WithEvents _LblGMCode_0 As System.Windows.Forms.Label
    Public WithEvents LblVersion As System.Windows.Forms.Label
    Public WithEvents _LblVoice_1 As System.Windows.Forms.Label
    Public WithEvents _LblVoice_0 As System.Windows.Forms.Label
    Public WithEvents _LblEcho_0 As System.Windows.Forms.Label
    Public WithEvents _LblEcho_1 As System.Windows.Forms.Label
    Public WithEvents _LblBackLevel_1 As System.Windows.Forms.Label
    Public WithEvents _LblBackLevel_0 As System.Windows.Forms.Label
    Public WithEvents _LblLed_5 As System.Windows.Forms.Label
    Public WithEvents _LblLed_4 As System.Windows.Forms.Label
    Public WithEvents _LblLed_3 As System.Windows.Forms.Label
    Public WithEvents _LblLed_2 As System.Windows.Forms.Label
    Public WithEvents _LblLed_1 As System.Windows.Forms.Label
    Public WithEvents _LblLed_0 As System.Windows.Forms.Label
    Public WithEvents LblMel As System.Windows.Forms.Label
    Public WithEvents LblAcc As System.Windows.Forms.Label
    Public WithEvents LblMix As System.Windows.Forms.Label
    Public WithEvents LblMusicType As System.Windows.Forms.Label
    Public WithEvents LblMode As System.Windows.Forms.Label
    Friend WithEvents _CanGatOut_1 As System.Windows.Forms.TrackBar
    Friend WithEvents _CanGatEcho_0 As System.Windows.Forms.TrackBar
    Friend WithEvents _CanGatEcho_1 As System.Windows.Forms.TrackBar
    Friend WithEvents _CanGatVol_0 As System.Windows.Forms.TrackBar
    Friend WithEvents _CanGatVol_1 As System.Windows.Forms.TrackBar
    Friend WithEvents _CanGatVol_2 As System.Windows.Forms.TrackBar
    Friend WithEvents _CanGatVol_3 As System.Windows.Forms.TrackBar
    Friend WithEvents _CanGatVol_4 As System.Windows.Forms.TrackBar
    Friend WithEvents _CanGatVol_5 As System.Windows.Forms.TrackBar
    Friend WithEvents _PictExit_0 As System.Windows.Forms.PictureBox
    Public WithEvents BtInPath As System.Windows.Forms.Button
    Public WithEvents LblViewStyName As System.Windows.Forms.Label
    Public WithEvents LblTotalMCnt As System.Windows.Forms.Label
    Public WithEvents LblTotalMeasure As System.Windows.Forms.Label
    Public WithEvents LblPlayFrom As System.Windows.Forms.Label
    Public WithEvents LblInName As System.Windows.Forms.Label
    Public WithEvents ImgPlSign0 As System.Windows.Forms.Label
    Public WithEvents TimerSys As System.Windows.Forms.Timer
    Friend WithEvents _PictMini_0 As System.Windows.Forms.PictureBox
End Class
