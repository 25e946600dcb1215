' The main program's steps driven as a user drives them, for any test to reuse: 1.Load In from the
' input box, 2.Proceed through the Key Manager, 3.Make through the trial dialog, and a style put
' into a section with the Style Manager. Each returns once the UI thread is free again and the
' helper's reply (or its time-out) has been handled; each returns the status line LblInName.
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

    Private ReadOnly Failures As New List(Of Exception)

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

    ''' <summary>Puts the file's full path into the input box and clicks 1.Load In.</summary>
    Public Function LoadSong(ByVal file As String) As String
        Ui.Do(Sub()
                  FrmMain.DefInstance.TxtInName.Text = Path.GetFullPath(file)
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

    ''' <summary>Style Manager: puts the style whose list entry is styleName ("4/4 Pop Beat", without the list's leading space) into
    ''' section 1-5 and clicks Ok.</summary>
    Public Sub PutStyle(ByVal section As Integer, ByVal styleName As String)
        Dim h = OnForm(Of FrmSections)(Function(s)
                                           s.LstStyles.SelectedIndex = s.LstStyles.Items.Cast(Of Object)().ToList().FindIndex(Function(x) CStr(x).Trim() = styleName)
                                           CType(CallByName(s, "CmdGetSty" & section, CallType.Get), Button).PerformClick()
                                           s.CmdOk.PerformClick()
                                           Return True
                                       End Function)
        RunWith(Sub() FrmMain.DefInstance.CmdStyles.PerformClick(), h)
    End Sub
End Module
