' Collects settings for importing a melody into one of 16 tracks (time signature, key, tempo,
' doubling, intro and ending lengths, volume) and starts external helper programs with them as
' positional command-line arguments. CmdGo_Click builds the GetMelo command line, adding a running
' sum of the numeric arguments and the window handle of CmdMess. CmdKeyDetect_Click starts the key
' finder the same way. The helpers' replies arrive as key-up events on CmdMess, which
' CmdMess_KeyUp dispatches; TimerMlMess is a watchdog, enabled after each launch, that marks the
' reply as timed out if it fires first. The form is one shared instance that hides instead of
' closing, so its fields persist between uses.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class FrmGetML
    Inherits System.Windows.Forms.Form

#Region "Upgrade Support "
    ''' <summary>
    ''' Single shared form instance; DefInstance builds a new one whenever it is missing or has been
    ''' disposed.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As FrmGetML
    ''' <summary>
    ''' True only while DefInstance is constructing a new form.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean
    Public Shared Property DefInstance() As FrmGetML
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New FrmGetML()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As FrmGetML)
            m_vb6FormDefInstance = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Stays True until Load has filled BgKeySig, so CmbKey_SelectedIndexChanged ignores earlier
    ''' selections, including the one Load makes itself.
    ''' </summary>
    Dim GetMLDangInit As Boolean = True

    ''' <summary>
    ''' Zero-based track (0 to 15) chosen in the last CmdGo_Click; Activated re-checks the matching
    ''' option button from it.
    ''' </summary>
    Dim LoadedChIdx As Short
    ''' <summary>
    ''' Nonzero once TimerMlMess has fired for the current launch; the next reply on CmdMess is then
    ''' discarded.
    ''' </summary>
    Dim MlMessTimeOut As Short

    Private Sub CmbKey_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbKey.SelectedIndexChanged
        Dim KeyIndex As Short

        ' Without this guard the handler could read BgKeySig before Load has filled it.
        If GetMLDangInit = True Then Exit Sub
        KeyIndex = CmbKey.SelectedIndex
        ' The index goes straight into BgKeySig, so CmbKey's item order must follow the table
        ' filled in Load; for example index 2 shows "+1".
        LblKey.Text = BgKeySig(KeyIndex) ' and refresh the Key
    End Sub

    Private Sub CmdAutoMusic_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAutoMusic.Click
        ' Same helper and reply handling as CmdLoadIn; the Tag of "1" is what makes CmdGo_Click
        ' append the auto-music flag.
        CmdClickedID = 4 ' GetMelo.exe, as CmdLoadIn
        FrmGetML.DefInstance.Tag = "1"
        AutoIntMs = 0
        Me.Hide()
        CmdGo_Click()  ' click on LoadMel
    End Sub

    Private Sub CmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCancel.Click
        FrmGetML.DefInstance.Hide()
        AutoIntMs = 0
    End Sub

    Private Sub CmdKeyDetect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdKeyDetect.Click
        Dim KeyFindSum As Integer
        Dim KyFindr As String
        Dim IV As Integer

        ' Lets CmdMess_KeyUp attribute a 191 reply to the key finder rather than to GetMelo.
        CmdClickedID = 5 ' CmdKeyDetect

        IV = CmdMess.Handle.ToInt32
        ' This sum (KeyFndCtrlCode + handle + ThisVersion) goes to KeyFindr.exe as its third
        ' argument. For example, a handle of 1000 gives 19962005 + 1000 + 3438 = 19966443.
        KeyFindSum = KeyFndCtrlCode + IV + ThisVersion 'xu ly sau de nhan message

        On Error GoTo L0
        ' Arguments are the key finder path, the CmdMess handle, ThisVersion, the sum above and a
        ' trailing 0; here the handle comes before the sum, the reverse of the GetMelo command
        ' line.
        KyFindr = KeyDetectEx & " " & Format$(CmdMess.Handle.ToInt32, "") & " " & ThisVersion & " " & KeyFindSum & " 0"
        LblKeyFindInfo.Text = "KeyFinder started..."
        Me.LblKeyFindInfo.Refresh()
        ' Clears any timeout left from an earlier launch so the reply to this one is not
        ' discarded.
        MlMessTimeOut = 0

        Shell(KyFindr, AppWinStyle.Hide)

        On Error GoTo 0
        ' Reached only when Shell succeeded; the timer then waits for the reply on CmdMess.
        TimerMlMess.Enabled = True
        Exit Sub
L0:
        ' Errors while building the command or starting the process end here, and the timer is not
        ' started.
        LblKeyFindInfo.Text = "Could not start KeyFindr.exe"
    End Sub

    Private Sub CmdLoadIn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdLoadIn.Click
        CmdClickedID = 4 ' CmdLoadIn
        ' Tag "0" makes CmdGo_Click append a 0 flag and clear the auto-music state.
        FrmGetML.DefInstance.Tag = "0"
        Me.Hide()
        CmdGo_Click()  ' click on LoadMel
    End Sub

    Private Sub CmdMess_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles CmdMess.KeyUp
        Dim FNum As Short
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim KeyVal As Long
        Dim ChVal As Short
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim ChStr As String

        ' KeyData includes modifier bits, so the cases below match only when no Shift, Ctrl or Alt
        ' bit is set; 191, 46 and 51 are the plain values of Keys.OemQuestion, Keys.Delete and
        ' Keys.D3.
        KeyVal = eventArgs.KeyData
        ' Any reply stops the watchdog first.
        TimerMlMess.Enabled = False
        ' A reply arriving after the timeout only clears the flag; the timeout message has already
        ' been shown.
        If MlMessTimeOut <> 0 Then
            MlMessTimeOut = 0
            Exit Sub
        End If
        Select Case KeyVal
            Case 191
                ' CmdClickedID tells which helper the error belongs to.
                If CmdClickedID = 4 Then ' CmdLoadIn
                    FrmMain.DefInstance.LblInName.Text = "<GetMelody> command error."
                    ' IsReLoad is cleared and the helper's own error text is shown from its error
                    ' file.
                    IsReLoad = 0
                    GetMlErrMess()
                ElseIf CmdClickedID = 5 Then ' CmdKeyDetect
                    KeyDetectEr = -1
                    LblKeyFindInfo.Text = "Sorry. Key not detected."
                End If
            ' Key finder success: its result is the first line of KqKeyCodeFn, used as an index
            ' into CmbKey.
            Case 46
                KeyDetectEr = 0
                LblKeyFindInfo.Text = "Key detection completed."
                FNum = FreeFile()
                ' Errors in this block are skipped, not raised: an unreadable file or an
                ' out-of-range index can leave the selection as it was, and a failed conversion
                ' leaves ChVal at its initial 0.
                On Error Resume Next
                FileOpen(FNum, KqKeyCodeFn, OpenMode.Input)
                ChStr = LineInput(FNum)
                FileClose(FNum)
                ChVal = CShort(ChStr)
                ' Setting the index raises CmbKey_SelectedIndexChanged, which refreshes LblKey.
                CmbKey.SelectedIndex = ChVal
                CmbKey.Focus()
                On Error GoTo 0
            Case 51 ' &H33
                ' GetMelo success; CmdClickedID is changed before the call so a later 191 reply no
                ' longer matches the GetMelo branch here.
                FrmMain.DefInstance.LblInName.Text = "<GetMelody> command complete."
                CmdClickedID = 1 ' LoadMidi.exe next, as FrmMain.CmdLoadIn
                FrmMain.DefInstance.CmdGetNote_Click()
        End Select
    End Sub

    ''' <summary>
    ''' Builds the GetMelo command line from the controls and launches it hidden. Each numeric piece
    ''' starts with a space so plain concatenation separates them, and each is also added to SHsum.
    ''' Example: track 1, 4/4, C Major, tempo 120, x2 off, intro 0, ending 0, volume 100 and handle
    ''' 1000 give 1+4+60+0+120+1+1+0+0+100+1000 = 1287.
    ''' </summary>
    Private Sub CmdGo_Click()
        Dim SHsum As Integer
        Dim QMesSum As String
        Dim VolN As String, NhMesSum As String, FlMesSum As String
        Dim QuMesSum As String
        Dim TrackN As String
        Dim BeatsN As String
        Dim TonicN As String
        Dim KeyDelt As String
        Dim TempoN As String
        Dim X2N As String
        Dim TrType As String
        Dim ShellTask As Integer
        Dim i_time As Short
        Dim TrStr As String

        ' Two-digit tracks carry no leading space; the space after MyProg4 below still separates
        ' them.
        TrackN = " 1"
        If _OptTrk_0.Checked Then
            TrackN = " 1"
            LoadedChIdx = 0
        ElseIf _OptTrk_1.Checked Then
            TrackN = " 2"
            LoadedChIdx = 1
        ElseIf _OptTrk_2.Checked Then
            TrackN = " 3"
            LoadedChIdx = 2
        ElseIf _OptTrk_3.Checked Then
            TrackN = " 4"
            LoadedChIdx = 3
        ElseIf _OptTrk_4.Checked Then
            TrackN = " 5"
            LoadedChIdx = 4
        ElseIf _OptTrk_5.Checked Then
            TrackN = " 6"
            LoadedChIdx = 5
        ElseIf _OptTrk_6.Checked Then
            TrackN = " 7"
            LoadedChIdx = 6
        ElseIf _OptTrk_7.Checked Then
            TrackN = " 8"
            LoadedChIdx = 7
        ElseIf _OptTrk_8.Checked Then
            TrackN = " 9"
            LoadedChIdx = 8
        ElseIf _OptTrk_9.Checked Then
            TrackN = "10"
            LoadedChIdx = 9
        ElseIf _OptTrk_10.Checked Then
            TrackN = "11"
            LoadedChIdx = 10
        ElseIf _OptTrk_11.Checked Then
            TrackN = "12"
            LoadedChIdx = 11
        ElseIf _OptTrk_12.Checked Then
            TrackN = "13"
            LoadedChIdx = 12
        ElseIf _OptTrk_13.Checked Then
            TrackN = "14"
            LoadedChIdx = 13
        ElseIf _OptTrk_14.Checked Then
            TrackN = "15"
            LoadedChIdx = 14
        Else
            TrackN = "16"
            LoadedChIdx = 15
        End If
        SHsum += Val(TrackN)

        BeatsN = " 4"
        ' Needs a selected item: Load sets index 2, and no error handler is active at this point.
        i_time = CmbTime.SelectedIndex
        ' BeatsN stays " 4" if the item matches none of the four.
        TrStr = Trim$(CmbTime.Items(i_time))
        If TrStr = "2/4" Then BeatsN = " 2"
        If TrStr = "3/4" Then BeatsN = " 3"
        If TrStr = "4/4" Then BeatsN = " 4"
        If TrStr = "6/8" Then BeatsN = " 6"
        SHsum += Val(BeatsN)

        ' Defaults are the C Major values, kept if no case matches. TonicN follows MIDI note
        ' numbering (60 is middle C) and KeyDelt is the signed count of sharps (positive) or flats
        ' (negative).
        KeyDelt = " 0"
        TonicN = " 60" ' mac dinh.
        i_time = CmbKey.SelectedIndex
        TrStr = Trim$(CmbKey.Items(i_time))
        sAutoMusicType = ""
        Select Case TrStr
            Case "C  Major"
                TonicN = " 60"
                KeyDelt = " 0"
            Case "A  Minor"
                TonicN = " 69"
                KeyDelt = " 0"
            Case "G  Major"
                TonicN = " 67"
                KeyDelt = " 1"
            Case "E  Minor"
                TonicN = " 64"
                KeyDelt = " 1"
            Case "D  Major"
                TonicN = " 62"
                KeyDelt = " 2"
            Case "B  Minor"
                TonicN = " 71"
                KeyDelt = " 2"
            Case "A  Major"
                TonicN = " 69"
                KeyDelt = " 3"
            Case "F# Minor"
                TonicN = " 66"
                KeyDelt = " 3"
            Case "E  Major"
                TonicN = " 64"
                KeyDelt = " 4"
            Case "C# Minor"
                TonicN = " 61"
                KeyDelt = " 4"
            Case "B  Major"
                TonicN = " 71"
                KeyDelt = " 5"
            Case "G# Minor"
                TonicN = " 68"
                KeyDelt = " 5"
            Case "F# Major"
                TonicN = " 66"
                KeyDelt = " 6"
            Case "D# Minor"
                TonicN = " 63"
                KeyDelt = " 6"
            Case "C# Major"
                TonicN = " 61"
                KeyDelt = " 7"
            Case "A# Minor"
                TonicN = " 70"
                KeyDelt = " 7"
            Case "F  Major"
                TonicN = " 65"
                KeyDelt = " -1"
            Case "D  Minor"
                TonicN = " 62"
                KeyDelt = " -1"
            Case "Bb Major"
                TonicN = " 70"
                KeyDelt = " -2"
            Case "G  Minor"
                TonicN = " 67"
                KeyDelt = " -2"
            Case "Eb Major"
                TonicN = " 63"
                KeyDelt = " -3"
            Case "C  Minor"
                TonicN = " 60"
                KeyDelt = " -3"
            Case "Ab Major"
                TonicN = " 68"
                KeyDelt = " -4"
            Case "F  Minor"
                TonicN = " 65"
                KeyDelt = " -4"
            Case "Db Major"
                TonicN = " 61"
                KeyDelt = " -5"
            Case "Bb Minor"
                TonicN = " 70"
                KeyDelt = " -5"
            Case "Gb Major"
                TonicN = " 66"
                KeyDelt = " -6"
            Case "Eb Minor"
                TonicN = " 63"
                KeyDelt = " -6"
        End Select
        ' Both tonic and signature enter the sum; for example F Major adds 65 + -1 = 64.
        SHsum += Val(TonicN) + Val(KeyDelt)

        ' Val then Format "0" turns the box text into a whole number; unreadable text becomes 0.
        TempoN = " " & Format$(Val(Trim$(TxtTempo.Text)), "0")
        SHsum += Val(TempoN)
        ' CheckState 1 is Checked.
        If ChkNhan2.CheckState = 1 Then
            X2N = " 2"
        Else
            X2N = " 1"
        End If

        SHsum += Val(X2N)
        ' TrType is fixed at 1 and still counted in the sum.
        TrType = " 1"
        SHsum += Val(TrType)
        FlMesSum = " " & Format$(Val(Trim$(TxtIntro.Text)), "0")

        SHsum += Val(FlMesSum)
        QuMesSum = " " & Format$(Val(Trim$(TxtEnding.Text)), "0")

        SHsum += Val(QuMesSum)
        VolN = " " & Format$(Val(Trim$(TxtScaleVol.Text)), "0")

        SHsum += Val(VolN)

        ' The CmdMess handle is passed so the helper can target CmdMess, whose KeyUp handler reads
        ' the reply; it is part of the sum as well.
        NhMesSum = " " & Format$(CmdMess.Handle.ToInt32, "")

        SHsum += Val(NhMesSum)

        ' The sum covers every numeric argument except the trailing auto-music flag.
        QMesSum = " " & Format$(SHsum, "")

        ' Arguments are read by position: track, beats, KeyDelt, TonicN, TempoN (the Tempo box),
        ' x2 flag, TrType, intro, ending, volume, sum, handle, then the flag appended below.
        TrStr = MyProg4 + " " + TrackN + BeatsN + KeyDelt + TonicN + TempoN + X2N + TrType + FlMesSum + QuMesSum + VolN + QMesSum + NhMesSum

        ' Tag is "1" only when entered through CmdAutoMusic; Activated resets it to "0".
        If FrmGetML.DefInstance.Tag = "1" Then
            TrStr = TrStr & " 1"
            IsAutoMusic = -1 ' true
            AutoMusicMade = 0
        Else
            TrStr = TrStr & " 0"
            IsAutoMusic = 0 ' false
            sAutoMusicType = ""
        End If
        FrmMain.DefInstance.LblInName.Text = ""
        FrmMain.DefInstance.Refresh()
        FrmGetML.DefInstance.Hide()
        ' Only Shell is under the handler, so a failed launch skips the timer and IsReLoad but
        ' leaves the form hidden and LblInName empty.
        On Error GoTo L0
        ShellTask = Shell(TrStr, AppWinStyle.Hide)
        On Error GoTo 0
        ' Starts the watchdog; a reply or TimerMlMess_Tick disables it.
        TimerMlMess.Enabled = True
        MlMessTimeOut = 0
        FrmMain.DefInstance.LblInName.Text = "Import and Converting melody..."
        IsReLoad = -1
        Exit Sub
L0:
        MsgBox("Cannot start GetMelo.exe", MsgBoxStyle.Critical)
        Exit Sub
    End Sub

    ''' <summary>
    ''' Each activation resets Tag and re-checks the option for the last track loaded; any
    ''' LoadedChIdx outside 0 to 14 selects track 16.
    ''' </summary>
    Private Sub FrmGetML_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        FrmGetML.DefInstance.Tag = "0" ' load from the sounds.
        If LoadedChIdx = 0 Then
            _OptTrk_0.Checked = True
        ElseIf LoadedChIdx = 1 Then
            _OptTrk_1.Checked = True
        ElseIf LoadedChIdx = 2 Then
            _OptTrk_2.Checked = True
        ElseIf LoadedChIdx = 3 Then
            _OptTrk_3.Checked = True
        ElseIf LoadedChIdx = 4 Then
            _OptTrk_4.Checked = True
        ElseIf LoadedChIdx = 5 Then
            _OptTrk_5.Checked = True
        ElseIf LoadedChIdx = 6 Then
            _OptTrk_6.Checked = True
        ElseIf LoadedChIdx = 7 Then
            _OptTrk_7.Checked = True
        ElseIf LoadedChIdx = 8 Then
            _OptTrk_8.Checked = True
        ElseIf LoadedChIdx = 9 Then
            _OptTrk_9.Checked = True
        ElseIf LoadedChIdx = 10 Then
            _OptTrk_10.Checked = True
        ElseIf LoadedChIdx = 11 Then
            _OptTrk_11.Checked = True
        ElseIf LoadedChIdx = 12 Then
            _OptTrk_12.Checked = True
        ElseIf LoadedChIdx = 13 Then
            _OptTrk_13.Checked = True
        ElseIf LoadedChIdx = 14 Then
            _OptTrk_14.Checked = True
        Else
            _OptTrk_15.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' The dialog hides as soon as another window becomes active; LostFocus below does the same.
    ''' </summary>
    Private Sub FrmGetML_Deactivate(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Deactivate
        Me.Hide()
    End Sub

    Private Sub FrmGetML_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Signatures come in pairs, one per major key and its relative minor, matching the KeyDelt
        ' pairs in CmdGo_Click: 0, +1 to +7, then -1 to -6.
        BgKeySig(0) = "0"
        BgKeySig(1) = "0"
        BgKeySig(2) = "+1"
        BgKeySig(3) = "+1"
        BgKeySig(4) = "+2"
        BgKeySig(5) = "+2"
        BgKeySig(6) = "+3"
        BgKeySig(7) = "+3"
        BgKeySig(8) = "+4"
        BgKeySig(9) = "+4"
        BgKeySig(10) = "+5"
        BgKeySig(11) = "+5"
        BgKeySig(12) = "+6"
        BgKeySig(13) = "+6"
        BgKeySig(14) = "+7"
        BgKeySig(15) = "+7"
        BgKeySig(16) = "-1"
        BgKeySig(17) = "-1"
        BgKeySig(18) = "-2"
        BgKeySig(19) = "-2"
        BgKeySig(20) = "-3"
        BgKeySig(21) = "-3"
        BgKeySig(22) = "-4"
        BgKeySig(23) = "-4"
        BgKeySig(24) = "-5"
        BgKeySig(25) = "-5"
        BgKeySig(26) = "-6"
        BgKeySig(27) = "-6"

        ' GetMLDangInit is still True here, so the key selection below does not update LblKey.
        CmbTime.SelectedIndex = 2
        CmbKey.SelectedIndex = 0
        GetMLDangInit = False
    End Sub

    Private Sub FrmGetML_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.LostFocus
        FrmGetML.DefInstance.Hide()
    End Sub

    ''' <summary>
    ''' Closing is cancelled and the form hidden, so the shared instance and fields such as
    ''' LoadedChIdx survive for the next use.
    ''' </summary>
    Private Sub FrmGetML_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim Cancel As Short = eventArgs.Cancel
        FrmGetML.DefInstance.Hide()
        ' -1 converts to True when assigned to the Boolean Cancel.
        Cancel = -1
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Fires only if no reply arrived within the timer's interval; it stops itself and sets
    ''' MlMessTimeOut so a late reply is ignored.
    ''' </summary>
    Private Sub TimerMlMess_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TimerMlMess.Tick
        TimerMlMess.Enabled = False
        MlMessTimeOut = &HFFS
        FrmMain.DefInstance.LblInName.Text = "<GetMelody> command time out."
        Dim InfoStr As String = "Time Out error. Command aborted." & vbLf
        InfoStr &= "You may have an incorrect version of GetMelo.exe installed."
        MsgBox(InfoStr, MsgBoxStyle.Critical)
    End Sub

    ''' <summary>
    ''' Selecting all text on entry lets typing replace the old value; the other boxes do the same.
    ''' </summary>
    Private Sub TxtEnding_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtEnding.Enter
        Dim LenT As Short
        Dim tmpt As String

        tmpt = TxtEnding.Text
        LenT = Len(tmpt)
        TxtEnding.SelectionStart = 0
        TxtEnding.SelectionLength = LenT
    End Sub

    ''' <summary>
    ''' Clamps to 0..16; text that Val cannot read gives 0, and 20 becomes 16.
    ''' </summary>
    Private Sub TxtEnding_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtEnding.Leave
        Dim TempValue As Short

        TempValue = Val(TxtEnding.Text & "")
        Select Case TempValue
            Case Is > 16
                TxtEnding.Text = 16
            Case Is <= 0
                TxtEnding.Text = 0
            Case Else
                TxtEnding.Text = TempValue
        End Select
    End Sub

    Private Sub TxtIntro_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtIntro.Enter
        Dim LenT As Short
        Dim tmpt As String

        tmpt = TxtIntro.Text
        LenT = Len(tmpt)
        TxtIntro.SelectionStart = 0
        TxtIntro.SelectionLength = LenT
    End Sub

    ''' <summary>
    ''' Same 0..16 range as the ending; for example -3 becomes 0.
    ''' </summary>
    Private Sub TxtIntro_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtIntro.Leave
        Dim TempValue As Short

        TempValue = Val(TxtIntro.Text & "")
        Select Case TempValue
            Case Is > 16
                TxtIntro.Text = 16
            Case Is <= 0
                TxtIntro.Text = 0
            Case Else
                TxtIntro.Text = TempValue
        End Select
    End Sub

    Private Sub TxtScaleVol_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtScaleVol.Enter
        Dim LenT As Short
        Dim tmpt As String

        tmpt = TxtScaleVol.Text
        LenT = Len(tmpt)
        TxtScaleVol.SelectionStart = 0
        TxtScaleVol.SelectionLength = LenT
    End Sub

    ''' <summary>
    ''' Clamps the volume to 50..200; for example an empty box gives Val 0 and becomes 50.
    ''' </summary>
    Private Sub TxtScaleVol_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtScaleVol.Leave
        Dim TempValue As Short

        TempValue = Val(TxtScaleVol.Text & "")
        Select Case TempValue
            Case Is < 50
                TxtScaleVol.Text = 50
            Case Is > 200
                TxtScaleVol.Text = 200
            Case Else
                TxtScaleVol.Text = TempValue
        End Select
    End Sub

    Private Sub TxtTempo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtTempo.Enter
        Dim LenT As Short
        Dim tmpt As String

        tmpt = TxtTempo.Text
        LenT = Len(tmpt)
        TxtTempo.SelectionStart = 0
        TxtTempo.SelectionLength = LenT
    End Sub

    ''' <summary>
    ''' Tempo limits are 20..240; 300 becomes 240 and unreadable text becomes 20.
    ''' </summary>
    Private Sub TxtTempo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtTempo.Leave
        Dim TempValue As Short

        TempValue = Val(TxtTempo.Text & "")
        Select Case TempValue
            Case Is < 20
                TxtTempo.Text = 20
            Case Is > 240
                TxtTempo.Text = 240
            Case Else
                TxtTempo.Text = TempValue
        End Select
    End Sub

    ''' <summary>
    ''' Shows the helper's error text: up to 120 characters read from ErrPathName4 into a 128-space
    ''' buffer, then cut to the count read.
    ''' </summary>
    Private Sub GetMlErrMess()
        Dim InMess As String = Space(128)
        Dim hFile As Integer
        Dim LLen As Integer

        LLen = 0
        hFile = lopen(ErrPathName4, 0) ' open to read only.
        LLen = lread(hFile, InMess, 120) ' read size.
        lclose(hFile)
        ' A count of zero or less falls back to a generic message.
        If LLen > 0 Then
            InMess = VB.Left(InMess, LLen)
            MsgBox(InMess, MsgBoxStyle.Critical)
        Else
            MsgBox("There is an unexpected error returned.", MsgBoxStyle.Critical)
        End If

    End Sub

    Private Sub CmdMess_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdMess.Click

    End Sub
End Class
