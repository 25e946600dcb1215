' Edits a list of key changes, each tied to a measure number, held in two parallel list boxes:
' LstKeyChPoints keeps the stored form "MMM:KK;name" and LstKeyUser shows "MMM: name" at the same
' index. The list is loaded from the KeysChInfo file each time the form is activated, edited by
' measure number, and written back on OK. Key detection runs an external program hidden and passes
' it the window handle of CmdMess, and the program replies with a key event on that button.
' TimerMlMess limits the wait, and MlMessTimeOut tells the reply handler whether the timeout has
' already fired. Closing only hides the form, so one shared default instance is reused.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class FrmKeys
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Set to -1 by TimerMlMess_Tick when the wait runs out and reset to 0 before each launch;
	''' CmdMess_KeyUp drops one late reply and clears it again.
	''' </summary>
	Dim MlMessTimeOut As Short
    ''' <summary>
    ''' True until Load runs; the CmbKey, TxtKeyCode and LstKeyUser change handlers return early
    ''' while it is True, so events raised during construction do nothing.
    ''' </summary>
    Private KeysDangInit As Boolean = True

    Private Shared m_vb6FormDefInstance As FrmKeys
    Private Shared m_InitializingDefInstance As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        ' The instance becomes the default either when DefInstance creates it, signalled by
        ' m_InitializingDefInstance, or when this form type is the entry point's declaring type.
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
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
        Form_Initialize_Renamed()
    End Sub

    Public Shared Property DefInstance() As FrmKeys
        Get
            ' A missing or disposed default is recreated, and the flag makes the constructor
            ' register the new form as the default.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New FrmKeys
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set
            m_vb6FormDefInstance = Value
        End Set
    End Property

    ''' <summary>
    ''' Called while a detection is pending so no second launch or list edit can start until a
    ''' reply, a timeout or a launch failure re-enables the buttons.
    ''' </summary>
    Private Sub DisableMyControls()
        CmdKeyDetect.Enabled = False
        CmdAddLine.Enabled = False
        CmdRemoveLine.Enabled = False
        CmdRemoveAll.Enabled = False
        CmdOk.Enabled = False
        CmdCancel.Enabled = False
    End Sub
    Private Sub EnableMyControls()
        CmdKeyDetect.Enabled = True
        CmdAddLine.Enabled = True
        CmdRemoveLine.Enabled = True
        CmdRemoveAll.Enabled = True
        CmdOk.Enabled = True
        CmdCancel.Enabled = True
    End Sub
    Private Sub CmbKey_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbKey.SelectedIndexChanged
        Dim KeyIdx As Short

        If KeysDangInit Then Exit Sub
        KeyIdx = CmbKey.SelectedIndex
        ' The index is shown as two digits, for example 7 becomes "07"; changing TxtKeyCode then
        ' fills TxtKeyName through TxtKeyCode_TextChanged.
        TxtKeyCode.Text = VB.Format(KeyIdx, "00")
        LblKey.Text = BgKeySig(KeyIdx)
    End Sub

    Private Sub CmdAddLine_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAddLine.Click
        Dim MsCurNo, CurLine, ChPointLine, MsNoStr As String
        Dim Idx, cnt As Short
        Dim LItm, Overwrite As Short
        Dim LiUtemp As String

        LblKeyFindInfo.Text = ""
        MsNoStr = TxtMsNo.Text
        cnt = LstKeyChPoints.Items.Count

        Overwrite = 0
        ' Looks for an existing line whose first three characters equal the measure text;
        ' TxtMsNo_Leave pads that text to three digits so the prefixes match.
        For Idx = 0 To cnt - 1
            CurLine = LstKeyChPoints.Items.Item(Idx)
            MsCurNo = VB.Left(CurLine, 3)
            If MsNoStr = MsCurNo Then
                Overwrite = -1
                LItm = Idx
                Exit For
            End If
        Next Idx

        MsNoStr = TxtMsNo.Text
        ' Builds the stored line, for example measure "012" and code "07" give "012:07;" followed
        ' by the key name.
        ChPointLine = MsNoStr & ":" & TxtKeyCode.Text & ";" & TxtKeyName.Text
        LiUtemp = MsNoStr & ": " & TxtKeyName.Text
        ' Overwrite is -1 on a match, so the same index is replaced in both lists; otherwise both
        ' lists get a new line at the end, so list order is the order lines were added.
        If Overwrite Then
            LstKeyChPoints.Items.Item(LItm) = ChPointLine
            LstKeyChPoints.SelectedIndex = LItm
            LstKeyUser.Items.Item(LItm) = LiUtemp
            LstKeyUser.SelectedIndex = LItm
        Else
            LstKeyChPoints.Items.Add(ChPointLine)
            LstKeyUser.Items.Add(LiUtemp)
        End If
        ' A failure to move the focus is ignored.
        On Error Resume Next
        LstKeyUser.Focus()
        On Error GoTo 0
    End Sub

    Private Sub CmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCancel.Click
        ' Only hides the form: the list stays as edited and FrmKeysOkClicked is not set.
        FrmKeys.DefInstance.Hide()
        System.Windows.Forms.Application.DoEvents()
    End Sub


    Private Sub CmdKeyDetect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdKeyDetect.Click
        Dim CmdLine As String
        Dim CmdPid, CheckSum, TaskTrg, SinglKey As Integer

        DisableMyControls()

        ' The external program gets the handle of CmdMess so it can send its answer to that
        ' button; the checksum is that handle plus ThisVersion plus KeyFndCtrlCode.
        TaskTrg = CmdMess.Handle.ToInt32()
        CheckSum = TaskTrg + ThisVersion + KeyFndCtrlCode

        On Error GoTo Err_Shell
        ' The last argument is "1" when Chk1Key is unchecked and "0" when it is checked.
        If Chk1Key.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            CmdLine = KeyDetectEx & " " & VB.Format(CmdMess.Handle.ToInt32(), "") & " " & ThisVersion & " " & CheckSum & " 1"
        Else
            CmdLine = KeyDetectEx & " " & VB.Format(CmdMess.Handle.ToInt32(), "") & " " & ThisVersion & " " & CheckSum & " 0"
        End If

        LblKeyFindInfo.Text = "KeyFinder started..."
        LblKeyFindInfo.Refresh()
        MlMessTimeOut = 0
        ' Shell returns without waiting for the program; if it cannot start, control jumps to
        ' Err_Shell, which re-enables the buttons.
        CmdPid = VB.Interaction.Shell(CmdLine, VB.AppWinStyle.Hide)
        On Error GoTo 0

        ' From here on, either the reply in CmdMess_KeyUp or the timer tick ends the wait.
        TimerMlMess.Enabled = True
        Exit Sub
Err_Shell:
        LblKeyFindInfo.Text = "Could not start KeyFindr.exe"
        EnableMyControls()
    End Sub

    Private Sub CmdMess_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles CmdMess.KeyUp
        ' lParam holds the full KeyData, modifier bits included, so the Case values below match
        ' only a key sent without modifiers.
        Dim KeyAscii As Short = eventArgs.KeyCode
        Dim shift As Short = eventArgs.KeyData \ &H10000
        Dim lParam As Long = eventArgs.KeyData

        Dim FNum As Short
        Dim SKNum As Short
        Dim CurSKNum As String

        TimerMlMess.Enabled = False
        ' A reply that comes after the timeout is ignored, and the flag is cleared for the next
        ' run.
        If MlMessTimeOut Then
            MlMessTimeOut = 0
            Exit Sub
        End If

        ' One value reports a failed detection and the other a success; any other key is ignored.
        Select Case lParam
            Case &HBFs
                KeyDetectEr = -1
                LblKeyFindInfo.Text = "Sorry. Key not detected."
                EnableMyControls()
            Case &H2Es
                KeyDetectEr = 0
                LblKeyFindInfo.Text = "Key detection completed."

                ' On success, the first line of the KqKeyCodeFn file is read as the detected key
                ' index and selected in CmbKey; errors are skipped, so a missing file leaves the
                ' selection unchanged.
                FNum = FreeFile()
                On Error Resume Next
                FileOpen(FNum, KqKeyCodeFn, OpenMode.Input)
                CurSKNum = LineInput(FNum)
                FileClose(FNum)
                SKNum = Val(CurSKNum)
                CmbKey.SelectedIndex = SKNum
                On Error GoTo 0
                ' Reloads the list from the KeysChInfo file, which replaces any unsaved edits in
                ' both lists.
                LoadKeyChData()
                EnableMyControls()
            Case Else
        End Select
    End Sub

    Private Sub CmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOk.Click
        Dim Idx, Cnt As Short
        Dim KeyNumStr, ALine As String
        Dim FNum As Short
        Dim LastKeyNumStr As String

        LastKeyNumStr = ""
        ' With an empty list the form stays open and the file is not touched.
        If LstKeyChPoints.Items.Count = 0 Then
            LblKeyFindInfo.Text = "There is nothing in the Key List."
            Exit Sub
        End If
        FrmKeys.DefInstance.Hide()
        System.Windows.Forms.Application.DoEvents()

        Cnt = LstKeyChPoints.Items.Count
        FNum = FreeFile()
        ' Output mode truncates the existing file before the lines are written.
        FileOpen(FNum, KeysChInfo, OpenMode.Output)
        For Idx = 0 To Cnt - 1
            ALine = LstKeyChPoints.Items.Item(Idx)
            KeyNumStr = VB.Mid(ALine, 5, 2)
            ' The first line's measure is forced to "001", and each later line is written only if
            ' its key differs from the last line written; for example 001:05, 010:05, 020:07
            ' writes the 001 and 020 lines.
            If Idx = 0 Then
                Mid(ALine, 1, 3) = "001"
                PrintLine(FNum, ALine)
                LastKeyNumStr = KeyNumStr
            ElseIf LastKeyNumStr <> KeyNumStr Then
                PrintLine(FNum, ALine)
                LastKeyNumStr = KeyNumStr
            End If
        Next Idx
        FileClose(FNum)
        ' Callers can tell a saved list from a cancelled one only by this flag.
        FrmKeysOkClicked = True
        FrmKeys.DefInstance.Hide()
    End Sub

    Private Sub CmdRemoveAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdRemoveAll.Click
        LstKeyChPoints.Items.Clear()
        LstKeyUser.Items.Clear()
    End Sub

    Private Sub CmdRemoveLine_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdRemoveLine.Click
        RemoveSlListItem()
    End Sub

    Private Sub FrmKeys_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        LblKeyFindInfo.Text = ""

        ' A Tag of "NoKeysChInfo" on the default instance starts with empty lists; otherwise every
        ' activation reloads from the file.
        If CStr(FrmKeys.DefInstance.Tag) = "NoKeysChInfo" Then
            LstKeyChPoints.Items.Clear()
            LstKeyUser.Items.Clear()
        Else
            LoadKeyChData()
        End If
    End Sub

    ''' <summary>
    ''' Deactivating, losing focus or closing all hide the form instead of destroying it.
    ''' </summary>
    Private Sub FrmKeys_Deactivate(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Deactivate
        Me.Hide()
    End Sub

    Private Sub Form_Initialize_Renamed()
        ' Puts the combo box on its first key when the form is built.
        CmbKey.SelectedIndex = 0
        CmbKey_SelectedIndexChanged(CmbKey, New System.EventArgs())
    End Sub

    Private Sub FrmKeys_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.LostFocus
        Me.Hide()
    End Sub

    Private Sub FrmKeys_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' -1 converts to True, so every close is cancelled and the instance survives for reuse.
        Dim Cancel As Short = eventArgs.Cancel
        Cancel = -1
        Me.Hide()
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub LstKeyUser_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LstKeyUser.SelectedIndexChanged
        Dim sVal As String
        Dim nLine, nKey As Short
        Dim MsStr, LiUStr, KeyNumStr, KeyNameStr As String


        If KeysDangInit Then Exit Sub

        nLine = LstKeyUser.SelectedIndex
        If nLine < 0 Then Exit Sub

        LiUStr = LstKeyUser.Items.Item(nLine)
        MsStr = VB.Left(LiUStr, 3)

        sVal = LstKeyChPoints.Items.Item(nLine)
        ' Takes the key number from the line at the same index in LstKeyChPoints, which relies on
        ' both lists staying parallel.
        KeyNumStr = VB.Mid(sVal, 5, 2)
        nKey = Val(KeyNumStr)

        KeyNameStr = CmbKey.Items.Item(nKey)
        ' Selecting the key raises CmbKey_SelectedIndexChanged, which updates TxtKeyCode and
        ' LblKey.
        CmbKey.SelectedIndex = nKey
        TxtMsNo.Text = MsStr
        LblKeyFindInfo.Text = "At the Measure " & MsStr & " the key will change to <" & KeyNameStr & ">"
    End Sub

    ''' <summary>
    ''' The same index is removed from both lists to keep them parallel; nothing happens when no
    ''' line is selected.
    ''' </summary>
    Private Sub RemoveSlListItem()
        Dim sel As Short
        sel = LstKeyUser.SelectedIndex
        If sel >= 0 Then
            LstKeyUser.Items.RemoveAt(sel)
            LstKeyChPoints.Items.RemoveAt(sel)
            LblKeyFindInfo.Text = ""
        End If
    End Sub

    Private Sub LstKeyUser_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles LstKeyUser.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim shift As Short = eventArgs.KeyData \ &H10000
        Select Case KeyCode
            Case 110, 46 ' Del key (Keypad)
                RemoveSlListItem()
            Case Else
        End Select
    End Sub

    Private Sub LstKeyUser_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LstKeyUser.Leave
        LblKeyFindInfo.Text = ""
    End Sub

    Private Sub TimerMlMess_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TimerMlMess.Tick
        Dim n1 As String

        ' The timer fires once per launch: it stops itself and marks the timeout so a late reply
        ' is dropped.
        TimerMlMess.Enabled = False
        MlMessTimeOut = -1

        LblKeyFindInfo.Text = "Time Out error."
        n1 = "Time Out error. Command aborted." & vbLf
        n1 = n1 & "You may have an incorrect version of KeyFindr.exe installed."
        MsgBox(n1, MsgBoxStyle.Critical)
        EnableMyControls()
    End Sub

    Private Function GetKeyNameByIdx(ByVal nIdx As Integer) As String
        ' Indexes 0 to 27 are accepted, the same range LoadKeyChData accepts; anything else gives
        ' "No Key".
        If nIdx < 0 Or nIdx > 27 Then
            GetKeyNameByIdx = "No Key"
        Else
            GetKeyNameByIdx = CmbKey.Items.Item(nIdx)
        End If
    End Function

    Private Sub TxtKeyCode_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtKeyCode.TextChanged
        Dim nKeycode As Short

        If KeysDangInit Then Exit Sub

        If TxtKeyCode.Text = "" Then
            TxtKeyName.Text = ""
            Exit Sub
        End If

        ' Val returns 0 for text that does not start with a number, so such text shows the first
        ' key's name.
        nKeycode = Val(TxtKeyCode.Text)
        TxtKeyName.Text = GetKeyNameByIdx(nKeycode)
    End Sub

    Private Sub TxtMsNo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtMsNo.Leave
        Dim nMsNo As Short

        nMsNo = Val(TxtMsNo.Text)
        ' A value that is not a number or is outside 1 to 250 becomes 1; for example "7" becomes
        ' "007" and "300" becomes "001".
        If nMsNo < 1 Or nMsNo > 250 Then
            nMsNo = 1
        End If
        TxtMsNo.Text = VB.Format(nMsNo, "000")
    End Sub

    Private Sub LoadKeyChData()
        Dim MsNoStr, CurLine, LiUtemp, KeyNameUtemp, KeyNumStr As String
        Dim NmVal, KeyNumVal, ErrFlg As Short
        Dim Fnum As Short

        ' Both lists are cleared before the file is opened, so an open failure leaves them empty.
        LstKeyChPoints.Items.Clear()
        LstKeyUser.Items.Clear()
        Fnum = FreeFile()
        ErrFlg = 0
        On Error GoTo FOpErr
        FileOpen(Fnum, KeysChInfo, OpenMode.Input)
        On Error GoTo ReadErr1
        ' Each line must be exactly 15 characters long, with ':' at position 4 and ';' at position
        ' 7, which leaves 8 characters for the name; the first bad line stops reading, and the
        ' lines before it stay in the lists.
        Do While Not EOF(Fnum)
            LiUtemp = LineInput(Fnum)
            '   +---+----+----+-----
            '   |001|:13|;D# Minor<EOL>
            '   +---+----+----+-----
            If Len(LiUtemp) <> 15 Then
                ErrFlg = -1
            ElseIf Mid(LiUtemp, 4, 1) <> ":" Then
                ErrFlg = -1
            ElseIf Mid(LiUtemp, 7, 1) <> ";" Then
                ErrFlg = -1
            End If
            If ErrFlg Then Exit Do

            KeyNameUtemp = VB.Right(LiUtemp, 8)
            If Len(KeyNameUtemp) <> 8 Then
                ErrFlg = -1
                Exit Do
            End If
            MsNoStr = VB.Left(LiUtemp, 3)
            NmVal = Val(MsNoStr)
            ' Measure numbers from 0 to 250 are accepted here.
            If NmVal < 0 Or NmVal > 250 Then
                ErrFlg = -1
                Exit Do
            End If

            KeyNumStr = VB.Mid(LiUtemp, 5, 2)
            KeyNumVal = Val(KeyNumStr)
            If KeyNumVal < 0 Or KeyNumVal > 27 Then
                ErrFlg = -1
                Exit Do
            End If

            ' The name in the file is only length-checked; the list shows the CmbKey entry for the
            ' key number instead.
            KeyNameUtemp = CmbKey.Items.Item(KeyNumVal)

            ' Both numbers are reformatted so every list line has the same fixed layout, for
            ' example a value of 12 becomes "012".
            MsNoStr = VB.Format(NmVal, "000")
            CurLine = MsNoStr & ":" & VB.Format(KeyNumVal, "00") & ";" & KeyNameUtemp

            LstKeyChPoints.Items.Add(CurLine)
            LstKeyUser.Items.Add(MsNoStr & ": " & KeyNameUtemp)
        Loop
        ' The file is closed before the bad-data branch; the open-error path has no file to close.
        FileClose(Fnum)
        If ErrFlg = 0 Then
            Exit Sub
        End If
        GoTo BadFile
FOpErr:
        LblKeyFindInfo.Text = "Error while trying to open key data file <KeysData.Aco>"
        Exit Sub
ReadErr1:
        ' A read error closes the file, and the lines read before the error stay in the lists.
        FileClose(Fnum)
        LblKeyFindInfo.Text = "Error while trying to read the key data file <KeysData.Aco>"
        Exit Sub
BadFile:
        LblKeyFindInfo.Text = "Bad data in the key data file <KeysData.Aco>"
        Exit Sub
    End Sub

    Private Sub FrmKeys_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' From this point the change handlers act on user input.
        KeysDangInit = False
    End Sub

    Private Sub CmdMess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdMess.Click

    End Sub
End Class
