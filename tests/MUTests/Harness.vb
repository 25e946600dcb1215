' Test helpers: the working folder, child processes, the UI thread that hosts the program's
' forms, answering message boxes and dialogs, and closing an X window as a window manager does.
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module Harness
    ''' <summary>The working folder that build.sh lays out (run/ at the top of the checkout).</summary>
    Public Function RunFolder() As String
        Dim d As String = AppDomain.CurrentDomain.BaseDirectory
        While d IsNot Nothing
            If File.Exists(Path.Combine(d, "run", "MUmain.exe")) Then Return Path.Combine(d, "run")
            d = Path.GetDirectoryName(d.TrimEnd("/"c))
        End While
        Throw New InvalidOperationException("run/ not found: run build.sh first.")
    End Function

    Private ReadOnly Made As New List(Of String)

    ''' <summary>A temp copy of the working folder; the styles installed by Styles.exe /Y. Deleted when
    ''' the tests end.</summary>
    Public Function NewWorkFolder(Optional ByVal withStyles As Boolean = True, Optional ByVal stamped As Boolean = True) As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "mu-" & Guid.NewGuid().ToString("N").Substring(0, 8))
        Directory.CreateDirectory(dir)
        SyncLock Made
            If Made.Count = 0 Then
                ' xunit runs the tests in an AppDomain of their own, unloaded at the end.
                AddHandler AppDomain.CurrentDomain.ProcessExit, AddressOf DeleteWorkFolders
                AddHandler AppDomain.CurrentDomain.DomainUnload, AddressOf DeleteWorkFolders
            End If
            Made.Add(dir)
        End SyncLock
        For Each f As String In Directory.GetFiles(RunFolder())
            If Not f.EndsWith(".pdb") Then File.Copy(f, Path.Combine(dir, Path.GetFileName(f)))
        Next
        If withStyles Then
            Dim p As Process = StartMono(dir, "Styles.exe", "/Y")
            p.WaitForExit(30000)
        End If
        If stamped Then
            Using s As New FileStream(Path.Combine(dir, "MUmain.exe"), FileMode.Append)
                s.WriteByte(1) : s.WriteByte(2)
            End Using
        End If
        Return dir
    End Function

    Private Declare Function readlink Lib "libc" (ByVal path As String, ByVal buf As Byte(), ByVal size As Integer) As Integer

    ''' <summary>Deletes the folders NewWorkFolder made, but not one that another process still running
    ''' (a child left behind) works in.</summary>
    Private Sub DeleteWorkFolders(ByVal sender As Object, ByVal e As EventArgs)
        Dim inUse As New List(Of String)
        Dim buf(4095) As Byte
        For Each p As String In Directory.GetDirectories("/proc")
            If Path.GetFileName(p) = CStr(Process.GetCurrentProcess().Id) Then Continue For
            Dim n As Integer = readlink(Path.Combine(p, "cwd"), buf, buf.Length)
            If n > 0 Then inUse.Add(Text.Encoding.UTF8.GetString(buf, 0, n) & "/")
        Next
        SyncLock Made
            For Each d As String In Made.ToList()
                If inUse.Any(Function(c) c.StartsWith(d & "/")) Then Continue For
                Try
                    Directory.Delete(d, True) : Made.Remove(d)
                Catch
                End Try
            Next
        End SyncLock
    End Sub

    Public Function StartMono(ByVal dir As String, ByVal exe As String, ByVal args As String, Optional ByVal env As Dictionary(Of String, String) = Nothing) As Process
        Dim psi As New ProcessStartInfo("mono", """" & exe & """ " & args)
        psi.WorkingDirectory = dir
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        psi.RedirectStandardError = True
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        If env IsNot Nothing Then
            For Each kv In env : psi.EnvironmentVariables(kv.Key) = kv.Value : Next
        End If
        Return Process.Start(psi)
    End Function

    ''' <summary>Runs a scenario of Program.vb in a child process ("mono MUTests.exe name dir", HOME
    ''' in dir); its standard output, or Nothing when it did not end in time (it is killed then).</summary>
    Public Function RunScenario(ByVal name As String, ByVal dir As String, Optional ByVal timeoutMs As Integer = 120000) As String
        Dim p As Process = StartMono(dir, Assembly.GetExecutingAssembly().Location, name & " """ & dir & """", HomeIn(dir))
        If p.WaitForExit(timeoutMs) Then Return p.StandardOutput.ReadToEnd()
        p.Kill()
        Return Nothing
    End Function

    ''' <summary>The environment of a child with its own settings: HOME in dir.</summary>
    Public Function HomeIn(ByVal dir As String) As Dictionary(Of String, String)
        Return New Dictionary(Of String, String) From {{"HOME", Path.Combine(dir, "home")}}
    End Function

    ''' <summary>The settings saved by children run with HomeIn(dir) (Mono's values.xml files).</summary>
    Public Function MonoSettings(ByVal dir As String) As String
        Return String.Join("", Directory.GetFiles(Path.Combine(dir, "home", ".mono"), "values.xml", SearchOption.AllDirectories).Select(Function(f) File.ReadAllText(f)))
    End Function

    Public Function WaitUntil(ByVal cond As Func(Of Boolean), Optional ByVal timeoutMs As Integer = 20000) As Boolean
        Dim sw As Stopwatch = Stopwatch.StartNew()
        While sw.ElapsedMilliseconds < timeoutMs
            If cond() Then Return True
            Thread.Sleep(100)
        End While
        Return cond()
    End Function

    ''' <summary>Writes a format-1 MIDI file: a conductor track and one track per note list.</summary>
    ''' <param name="tracks">each note as {startTick, lengthTicks, key, channel}; 480 ticks a quarter</param>
    Public Sub WriteMidi(ByVal path As String, ByVal num As Integer, ByVal den As Integer, ByVal bpm As Integer, ByVal sharps As Integer, ParamArray tracks As Integer()()())
        Dim o As New List(Of Byte)
        o.AddRange(Text.Encoding.ASCII.GetBytes("MThd")) : o.AddRange({0, 0, 0, 6, 0, 1, 0, CByte(tracks.Length + 1), 1, &HE0})
        Dim us As Integer = 60000000 \ bpm
        Dim dpow As Integer = CInt(Math.Log(den, 2))
        Dim cond As New List(Of Byte) From {0, &HFF, &H51, 3, CByte(us >> 16), CByte((us >> 8) And 255), CByte(us And 255),
                                            0, &HFF, &H58, 4, CByte(num), CByte(dpow), 24, 8,
                                            0, &HFF, &H59, 2, CByte(sharps And 255), 0, 0, &HFF, &H2F, 0}
        AddTrack(o, cond)
        For Each notes As Integer()() In tracks
            Dim evs As New List(Of Tuple(Of Integer, Byte()))
            For Each n As Integer() In notes
                evs.Add(Tuple.Create(n(0), New Byte() {CByte(&H90 Or n(3)), CByte(n(2)), 100}))
                evs.Add(Tuple.Create(n(0) + n(1) - 1, New Byte() {CByte(&H80 Or n(3)), CByte(n(2)), 0}))
            Next
            Dim t As New List(Of Byte)
            Dim last As Integer = 0
            For Each e In evs.OrderBy(Function(x) x.Item1)
                VarLen(t, e.Item1 - last) : last = e.Item1 : t.AddRange(e.Item2)
            Next
            t.AddRange({0, &HFF, &H2F, 0})
            AddTrack(o, t)
        Next
        File.WriteAllBytes(path, o.ToArray())
    End Sub

    Private Sub AddTrack(ByVal o As List(Of Byte), ByVal t As List(Of Byte))
        o.AddRange(Text.Encoding.ASCII.GetBytes("MTrk"))
        o.AddRange({CByte(t.Count >> 24), CByte((t.Count >> 16) And 255), CByte((t.Count >> 8) And 255), CByte(t.Count And 255)})
        o.AddRange(t)
    End Sub

    Private Sub VarLen(ByVal o As List(Of Byte), ByVal v As Integer)
        Dim b As New List(Of Byte) From {CByte(v And 127)}
        v >>= 7
        While v > 0 : b.Insert(0, CByte((v And 127) Or 128)) : v >>= 7 : End While
        o.AddRange(b)
    End Sub

    ''' <summary>Quarter notes of the given keys, one after another, on channel 0.</summary>
    Public Function Quarters(ByVal start As Integer, ParamArray keys As Integer()) As Integer()()
        Return keys.Select(Function(k, i) New Integer() {start + i * 480, 480, k, 0}).ToArray()
    End Function

    ''' <summary>Raises a control's event as the user's click or key would (calls its On... method).</summary>
    Public Sub Raise(ByVal ctrl As Control, ByVal eventName As String, ByVal args As EventArgs)
        Dim m As MethodInfo = ctrl.GetType().GetMethods(BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).First(Function(x) x.Name = "On" & eventName AndAlso x.GetParameters().Length = 1)
        m.Invoke(ctrl, New Object() {args})
    End Sub

    Public Sub Click(ByVal ctrl As Control)
        Raise(ctrl, "Click", EventArgs.Empty)
    End Sub

#Region "X11: close a window by its title, as a window manager does"
    Private Declare Function XOpenDisplay Lib "libX11.so.6" (ByVal name As IntPtr) As IntPtr
    Private Declare Function XDefaultRootWindow Lib "libX11.so.6" (ByVal d As IntPtr) As IntPtr
    Private Declare Function XQueryTree Lib "libX11.so.6" (ByVal d As IntPtr, ByVal w As IntPtr, ByRef root As IntPtr, ByRef parent As IntPtr, ByRef children As IntPtr, ByRef n As Integer) As Integer
    Private Declare Function XFetchName Lib "libX11.so.6" (ByVal d As IntPtr, ByVal w As IntPtr, ByRef name As IntPtr) As Integer
    Private Declare Function XInternAtom Lib "libX11.so.6" (ByVal d As IntPtr, ByVal name As String, ByVal onlyIfExists As Boolean) As IntPtr
    Private Declare Function XSendEvent Lib "libX11.so.6" (ByVal d As IntPtr, ByVal w As IntPtr, ByVal propagate As Boolean, ByVal mask As IntPtr, ByVal ev() As Long) As Integer
    Private Declare Function XFlush Lib "libX11.so.6" (ByVal d As IntPtr) As Integer
    Private Declare Function XCloseDisplay Lib "libX11.so.6" (ByVal d As IntPtr) As Integer

    ''' <summary>Titles of the X windows on the screen, with their ids.</summary>
    Public Function XWindows() As Dictionary(Of IntPtr, String)
        Dim res As New Dictionary(Of IntPtr, String)
        Dim d As IntPtr = XOpenDisplay(IntPtr.Zero)
        If d = IntPtr.Zero Then Return res
        Walk(d, XDefaultRootWindow(d), res)
        XCloseDisplay(d)
        Return res
    End Function

    Private Sub Walk(ByVal d As IntPtr, ByVal w As IntPtr, ByVal res As Dictionary(Of IntPtr, String))
        Dim root, parent, children As IntPtr
        Dim n As Integer
        Dim name As IntPtr
        If XFetchName(d, w, name) <> 0 AndAlso name <> IntPtr.Zero Then res(w) = Marshal.PtrToStringAnsi(name)
        If XQueryTree(d, w, root, parent, children, n) = 0 Then Exit Sub
        For i As Integer = 0 To n - 1
            Walk(d, Marshal.ReadIntPtr(children, i * IntPtr.Size), res)
        Next
    End Sub

    ''' <summary>Sends WM_DELETE_WINDOW to each window titled so; False when none is found.</summary>
    Public Function XClose(ByVal title As String) As Boolean
        Dim found As Boolean = False
        Dim d As IntPtr = XOpenDisplay(IntPtr.Zero)
        For Each kv In XWindows()
            If kv.Value = title Then
                Dim ev(23) As Long
                ev(0) = 33 : ev(3) = d.ToInt64() : ev(4) = kv.Key.ToInt64()
                ev(5) = XInternAtom(d, "WM_PROTOCOLS", False).ToInt64() : ev(6) = 32
                ev(7) = XInternAtom(d, "WM_DELETE_WINDOW", False).ToInt64()
                XSendEvent(d, kv.Key, False, IntPtr.Zero, ev)
                found = True
            End If
        Next
        XFlush(d) : XCloseDisplay(d)
        Return found
    End Function
#End Region
End Module

''' <summary>
''' The UI thread that hosts the program's forms in the test process, and the answering of message
''' boxes and dialogs that a user would answer.
''' </summary>
Public Class Ui
    Private Shared marshal As Control
    Private Shared ReadOnly lock As New Object
    ''' <summary>Texts of the message boxes answered, in order.</summary>
    Public Shared ReadOnly Seen As New List(Of String)
    ''' <summary>Handlers for other modal forms: each is tried on every open form until it returns True.</summary>
    Public Shared ReadOnly FormHandlers As New List(Of Func(Of Form, Boolean))

    Public Shared Sub Start()
        SyncLock lock
            If marshal IsNot Nothing Then Exit Sub
            Dim ready As New ManualResetEvent(False)
            Dim t As New Thread(Sub()
                                    marshal = New Control()
                                    marshal.CreateControl()
                                    Dim h As IntPtr = marshal.Handle
                                    Dim tm As New System.Windows.Forms.Timer With {.Interval = 100}
                                    AddHandler tm.Tick, AddressOf Tick
                                    tm.Start()
                                    ready.Set()
                                    Application.Run()
                                End Sub)
            t.SetApartmentState(ApartmentState.STA)
            t.IsBackground = True
            t.Start()
            ready.WaitOne()
        End SyncLock
    End Sub

    Public Shared Sub Invoke(ByVal a As Action)
        Start()
        marshal.Invoke(a)
    End Sub

    Public Shared Function [Get](Of T)(ByVal f As Func(Of T)) As T
        Start()
        Return CType(marshal.Invoke(f), T)
    End Function

    ''' <summary>Runs a user action without waiting for it (it may open a modal dialog).</summary>
    Public Shared Sub Post(ByVal a As Action)
        Start()
        marshal.BeginInvoke(a)
    End Sub

    ''' <summary>Posts the action and waits until the UI thread is free again (modal dialogs answered).</summary>
    Public Shared Sub [Do](ByVal a As Action, Optional ByVal timeoutMs As Integer = 60000)
        Start()
        Dim r As IAsyncResult = marshal.BeginInvoke(a)
        If Not r.AsyncWaitHandle.WaitOne(timeoutMs) Then Throw New TimeoutException("UI action did not finish; message boxes: " & String.Join(" | ", Seen))
        marshal.EndInvoke(r)
    End Sub

    Public Shared Function WaitFor(ByVal cond As Func(Of Boolean), Optional ByVal timeoutMs As Integer = 30000) As Boolean
        Return WaitUntil(Function() [Get](cond), timeoutMs)
    End Function

    ''' <summary>The last message box text, or "".</summary>
    Public Shared Function LastMessage() As String
        SyncLock Seen
            Return If(Seen.Count = 0, "", Seen(Seen.Count - 1))
        End SyncLock
    End Function

    Private Shared Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Dim fl As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
                Dim text As String = CStr(f.GetType().GetField("msgbox_text", fl).GetValue(f))
                Dim buttons As Button() = CType(f.GetType().GetField("buttons", fl).GetValue(f), Button())
                SyncLock Seen
                    Seen.Add(text)
                End SyncLock
                ' Answered with its first button.
                Dim b As Button = buttons.FirstOrDefault(Function(x) x IsNot Nothing)
                If b IsNot Nothing Then b.PerformClick()
                Exit Sub
            End If
            For Each h In FormHandlers.ToList()
                If h(f) Then FormHandlers.Remove(h) : Exit Sub
            Next
        Next
    End Sub
End Class
