' The main program's steps driven as a user drives them, for any test to reuse: 1.Load In from the
' input box, 2.Proceed through the Key Manager, 3.Make through the trial dialog (these return the
' status line LblInName), styles put into sections with the Style Manager, the section length, the
' section buttons, a part's program, and Mono's file dialog. Each returns once the UI thread is
' free again and the helper's reply (or its time-out) has been handled.
Imports System.Reflection
Imports MU2015

Module Flows
    ''' <summary>The song of the Proceed issue: 4/4, C major, 8 measures of quarters C E G C in
    ''' measures 1-2, F A C F in 3-4, G B D G in 5-6, C E G C in 7-8.</summary>
    Public Sub WriteChordSong(ByVal file As String, Optional ByVal channel As Integer = 0)
        Dim bars As Integer()() = {({60, 64, 67, 72}), ({65, 69, 72, 77}), ({67, 71, 74, 79}), ({60, 64, 67, 72})}
        Dim keys As Integer() = Enumerable.Range(0, 8).SelectMany(Function(m) bars(m \ 2)).ToArray()
        Dim notes As Integer()() = Quarters(0, keys).Select(Function(n) New Integer() {n(0), n(1), n(2), channel}).ToArray()
        WriteMidi(file, 4, 4, 120, 0, notes)
    End Sub

    ''' <summary>The chord the Proceed issue's song has in each of its 8 measures.</summary>
    Public ReadOnly ChordSongChords As String() = {"C", "C", "F", "F", "G", "G", "C", "C"}

    ''' <summary>Ten 4/4 measures in C at 240 bpm (1 s a measure): C E G E and F A G B by turns, ending on C.</summary>
    Public Sub WriteTenMeasureSong(ByVal file As String)
        Dim keys As Integer() = Enumerable.Range(0, 10).SelectMany(Function(m) If(m Mod 2 = 0, {60, 64, 67, 64}, {65, 69, 67, 71})).ToArray()
        keys(keys.Length - 1) = 60
        WriteMidi(file, 4, 4, 240, 0, Quarters(0, keys))
    End Sub

    Private ReadOnly Failures As New List(Of Exception)

    ''' <summary>Shows the main window and waits until it has loaded (the About window's title
    ''' "Loading, Please wait ..." put back).</summary>
    Public Sub ShowMain()
        Ui.Invoke(Sub() FrmMain.DefInstance.Show())
        Ui.WaitFor(Function() FrmMain.DefInstance.Visible AndAlso FrmAbout.DefInstance.Text <> "Loading, Please wait ...")
    End Sub

    ''' <summary>The lines of a list box.</summary>
    Public Function Items(ByVal l As ListBox) As String()
        Return l.Items.Cast(Of Object)().Select(Function(x) CStr(x)).ToArray()
    End Function

    ''' <summary>The main window's status line.</summary>
    Public Function Status() As String
        Return Ui.Get(Function() FrmMain.DefInstance.LblInName.Text)
    End Function

    ''' <summary>The trial counter RegMakeCnt/Cnt.</summary>
    Public Function TrialCount() As Integer
        Return CInt(Val(GetSetting(MyAppStr, "RegMakeCnt", "Cnt", "00")))
    End Function

    ''' <summary>Waits until no helper reply is pending (MessNo 0: replied or timed out).</summary>
    Public Sub WaitHelper()
        Assert.True(Ui.WaitFor(Function() MessNo = 0 AndAlso Not FrmMain.DefInstance.TimerMess.Enabled, 60000), "the helper's reply was not handled")
    End Sub

    ''' <summary>Puts the file's full path (or "") into the input box and clicks 1.Load In.</summary>
    Public Function LoadSong(ByVal file As String) As String
        Ui.Do(Sub()
                  FrmMain.DefInstance.TxtInName.Text = If(file = "", "", Path.GetFullPath(file))
                  FrmMain.DefInstance.CmdLoadIn.PerformClick()
              End Sub)
        WaitHelper()
        Return Status()
    End Function

    ''' <summary>
    ''' Acts on the next form of type T once it shows and is active, as for a user; the action
    ''' returns True when it is done with it (it is called again on each tick until then). Returns the
    ''' handler, for Ui.FormHandlers.
    ''' </summary>
    Public Function OnForm(Of T As Form)(ByVal act As Func(Of T, Boolean)) As Func(Of Form, Boolean)
        Dim seen As Form = Nothing
        Dim h As Func(Of Form, Boolean) = Function(f)
                                               If Not TypeOf f Is T Then Return False
                                               ' A window manager activates a window as it shows; Xvfb has none, so
                                               ' Activated is raised here once, and the act comes on the next tick.
                                               If seen IsNot f Then
                                                   seen = f
                                                   If Form.ActiveForm IsNot f Then Raise(f, "Activated", EventArgs.Empty)
                                                   Return False
                                               End If
                                               Try
                                                   Return act(DirectCast(f, T))
                                               Catch ex As Exception
                                                   ' Kept for RunWith; the dialog is hidden so that the program goes on.
                                                   SyncLock Failures : Failures.Add(ex) : End SyncLock
                                                   f.Hide()
                                                   Return True
                                               End Try
                                           End Function
        Ui.FormHandlers.Add(h)
        Return h
    End Function

    ''' <summary>Runs a user action that opens modal forms answered by the given handlers, waits
    ''' for the helper it starts, and drops whichever handler was not used.</summary>
    Public Function RunWith(ByVal action As Action, ParamArray handlers As Func(Of Form, Boolean)()) As String
        SyncLock Failures : Failures.Clear() : End SyncLock
        Try
            Ui.Do(action)
            WaitHelper()
        Finally
            For Each h In handlers : Ui.FormHandlers.Remove(h) : Next
        End Try
        SyncLock Failures
            If Failures.Count > 0 Then Throw New AggregateException("a dialog handler failed", Failures.ToArray())
        End SyncLock
        Return Status()
    End Function

    ''' <summary>Key Manager: Auto Detect Keys, then Save once KeyFindr's reply has enabled the buttons.</summary>
    Public Function DetectAndSave() As Func(Of FrmKeys, Boolean)
        Dim started As Boolean = False
        Return Function(k)
                   If Not started Then
                       started = True : k.CmdKeyDetect.PerformClick()
                       If k.LblKeyFindInfo.Text <> "KeyFinder started..." Then Throw New InvalidOperationException("Auto Detect Keys did not start KeyFindr: " & k.LblKeyFindInfo.Text)
                       Return False
                   End If
                   If Not k.CmdOk.Enabled Then Return False
                   k.CmdOk.PerformClick()
                   If k.Visible Then Throw New InvalidOperationException("Save left the Key Manager open: " & k.LblKeyFindInfo.Text)
                   Return True
               End Function
    End Function

    ''' <summary>Clicks 2.Proceed; the Key Manager is answered by keys (default: Auto Detect, Save).</summary>
    Public Function Proceed(Optional ByVal keys As Func(Of FrmKeys, Boolean) = Nothing) As String
        Return RunWith(Sub() FrmMain.DefInstance.CmdProceed.PerformClick(), OnForm(If(keys, DetectAndSave())))
    End Function

    ''' <summary>Trial dialog: Continue trial.</summary>
    Public Function ContinueTrial(ByVal c As FrmConnect) As Boolean
        c.CmdCancel.PerformClick()
        Return True
    End Function

    ''' <summary>Clicks 3.Make; the trial dialog, when it shows, is answered by trial (default: Continue trial).</summary>
    Public Function Make(Optional ByVal trial As Func(Of FrmConnect, Boolean) = Nothing) As String
        Return RunWith(Sub() FrmMain.DefInstance.CmdMake.PerformClick(), OnForm(If(trial, New Func(Of FrmConnect, Boolean)(AddressOf ContinueTrial))))
    End Function

    ''' <summary>Style Manager: in style mode 0, puts the styles named as the list has them without its
    ''' leading space ("4/4 Pop Beat"; Nothing leaves one) into sections 1, 2..., and clicks Ok.</summary>
    Public Sub PutStyles(ParamArray styleNames As String())
        Dim h = OnForm(Of FrmSections)(Function(s)
                                           s._ChkGhQ8_0.Checked = True
                                           For i As Integer = 0 To styleNames.Length - 1
                                               If styleNames(i) Is Nothing Then Continue For
                                               Dim name As String = styleNames(i)
                                               s.LstStyles.SelectedIndex = Array.FindIndex(Items(s.LstStyles), Function(x) x.Trim() = name)
                                               CType(CallByName(s, "CmdGetSty" & (i + 1), CallType.Get), Button).PerformClick()
                                           Next
                                           s.CmdOk.PerformClick()
                                           Return True
                                       End Function)
        RunWith(Sub() FrmMain.DefInstance.CmdStyles.PerformClick(), h)
    End Sub

    ''' <summary>The accompaniment options window (third option button): sections of the given length
    ''' (8, 16... measures), then Ok.</summary>
    Public Sub SectionLength(ByVal measures As Integer)
        Dim o As FrmOpt2 = Ui.Get(Function() FrmOpt2.DefInstance)
        OpenActivated(o, Sub() FrmMain.DefInstance.CmdOpt3.PerformClick())
        Ui.Invoke(Sub()
                      o.CmbSectLen.SelectedIndex = measures \ 8 - 1
                      o.CmdOk.PerformClick()
                  End Sub)
    End Sub

    ''' <summary>Opens a modeless dialog from the main window; no window manager runs here to activate
    ''' it, so its Activated is raised as the activation would (FrmOpt1-3 and FrmInstList read their
    ''' input then).</summary>
    Public Sub OpenActivated(ByVal f As Form, ByVal open As Action)
        Ui.Invoke(open)
        Assert.True(Ui.WaitFor(Function() f.Visible, 10000), f.Name & " did not open")
        Ui.Invoke(Sub() Raise(f, "Activated", EventArgs.Empty))
    End Sub

    ''' <summary>Clicks section button 1-5 of the main window (another one first when it is already down).</summary>
    Public Sub PickSection(ByVal n As Integer)
        Ui.Invoke(Sub()
                      Dim m As FrmMain = FrmMain.DefInstance
                      Dim b As RadioButton() = {m.OptSty1, m.OptSty2, m.OptSty3, m.OptSty4, m.OptSty5}
                      If b(n - 1).Checked Then Click(b(If(n = 1, 1, 0)))
                      Click(b(n - 1))
                      Assert.True(b(n - 1).Checked)
                  End Sub)
    End Sub

    ''' <summary>Left-clicks a program number, checks the list that opens, picks the item and closes the list.</summary>
    Public Sub ChooseProgram(ByVal label As Label, ByVal title As String, ByVal item As String, ByVal close As Action(Of FrmInstList))
        OpenActivated(FrmInstList.DefInstance, Sub() Raise(label, "MouseUp", New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0)))
        Assert.True(Ui.WaitFor(Function() FrmInstList.DefInstance.Text = title AndAlso FrmInstList.DefInstance.LstInst.Items.Count = 129, 10000), "no " & title)
        Ui.Invoke(Sub()
                      Dim l As FrmInstList = FrmInstList.DefInstance
                      Assert.Equal(CInt(label.Text), l.LstInst.SelectedIndex)
                      l.LstInst.SelectedItem = item
                      close(l)
                      Assert.False(l.Visible)
                  End Sub)
    End Sub

    ''' <summary>Answers Mono's Open/Save file dialog: types the name and clicks Open/Save, or clicks
    ''' Cancel (name Nothing). Returns the handler, for RunWith.</summary>
    Public Function AnswerFileDialog(ByVal name As String) As Func(Of Form, Boolean)
        Dim h As Func(Of Form, Boolean) = Function(f)
                                               If f.GetType().Name <> "DialogForm" Then Return False
                                               Dim fl As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
                                               Dim dlg As Object = f.GetType().GetField("owner", fl).GetValue(f)
                                               Dim field = Function(n As String) GetType(FileDialog).GetField(n, fl).GetValue(dlg)
                                               If name Is Nothing Then
                                                   CType(field("cancelButton"), Button).PerformClick()
                                               Else
                                                   CType(field("fileNameComboBox"), ComboBox).Text = name
                                                   CType(field("openSaveButton"), Button).PerformClick()
                                               End If
                                               Return True
                                           End Function
        Ui.FormHandlers.Add(h)
        Return h
    End Function
End Module
