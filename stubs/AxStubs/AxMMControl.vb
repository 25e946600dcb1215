' Stand-in for the MCI multimedia ActiveX control (AxMCI.AxMMControl) driving the MIDI sequencer
' device (FrmMain.MMControl1, hidden). It plays no sound: "Open" reads the standard MIDI file in
' FileName (division, tempo map from FF 51 events, end of the longest track) and "Play" moves
' Position through the song in real time at the file's tempo.
' Units: Length, From and Position are song-pointer units, sixteenth notes = ticks * 4 / division
' (a 4/4 measure is 16, as the program's MeasureLen). Length is rounded up, Position down.
' Mode: 524 not open, 525 stopped (after Open, Stop, or the end of the song, where it stays),
' 526 playing. Commands: Open, Close, Play (from From when From was set since the last Play,
' else from Position), Stop. Error after each command: 0 done, 296 failed Open (DeviceID 0),
' 263 Play/Stop with no device open, 282 From outside 0..Length, 261 any other command.
' StatusUpdate: every UpdateInterval ms (0 = none) while a device is open, on the UI thread.
' PlayClick/StopClick come from the control's own buttons, which stay hidden: never raised.
Imports System.ComponentModel

Namespace AxMCI
    Public Class DmciEvents_PlayClickEvent
        Inherits EventArgs
        Public cancel As Boolean
        Public Sub New(ByVal cancel As Short)
            Me.cancel = (cancel <> 0)
        End Sub
    End Class

    Public Class DmciEvents_StopClickEvent
        Inherits EventArgs
        Public cancel As Boolean
        Public Sub New(ByVal cancel As Short)
            Me.cancel = (cancel <> 0)
        End Sub
    End Class

    Public Class AxMMControl
        Inherits Control
        Implements ISupportInitialize

        Public Event PlayClick As EventHandler(Of DmciEvents_PlayClickEvent)
        Public Event StopClick As EventHandler(Of DmciEvents_StopClickEvent)
        Public Event StatusUpdate As EventHandler

        Private Const ModeNotOpen As Integer = 524
        Private Const ModeStop As Integer = 525
        Private Const ModePlay As Integer = 526
        Private Const DoneText As String = "The specified command was carried out."
        Private Shared lastDeviceID As Integer

        Private WithEvents tmrStatus As New System.Windows.Forms.Timer()
        Private ReadOnly clock As New Diagnostics.Stopwatch()
        Private mDeviceID, mError, mLength, mPosition, mInterval As Integer
        Private mMode As Integer = ModeNotOpen
        Private mErrorMessage As String = DoneText
        Private mFrom As Integer?                ' the start of the next Play, when From was set
        ' The open song: ticks per quarter note, end tick, tempo map (tick, microseconds per
        ' quarter, in tick order; 500000 before the first), and the song time where Play began.
        Private division As Integer
        Private endTick As Long
        Private tempoTick As New Collections.Generic.List(Of Long)
        Private tempoUs As New Collections.Generic.List(Of Integer)
        Private playStartSec As Double

        Public Property OcxState As AxHost.State
        Public Property FileName As String = ""
        Public Property DeviceType As String = ""

        Public ReadOnly Property DeviceID As Integer
            Get
                Return mDeviceID
            End Get
        End Property

        Public ReadOnly Property [Error] As Integer
            Get
                Return mError
            End Get
        End Property

        Public ReadOnly Property ErrorMessage As String
            Get
                Return mErrorMessage
            End Get
        End Property

        Public ReadOnly Property Length As Integer
            Get
                Return mLength
            End Get
        End Property

        Public ReadOnly Property Position As Integer
            Get
                Advance()
                Return mPosition
            End Get
        End Property

        Public ReadOnly Property Mode As Integer
            Get
                Advance()
                Return mMode
            End Get
        End Property

        ' The start of the next Play only.
        Public WriteOnly Property From As Integer
            Set(ByVal value As Integer)
                mFrom = value
            End Set
        End Property

        Public WriteOnly Property UpdateInterval As Integer
            Set(ByVal value As Integer)
                mInterval = Math.Max(0, value)
                ApplyTimer()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public WriteOnly Property Command As String
            Set(ByVal value As String)
                SetError(0, DoneText)
                Select Case UCase(Trim(value))
                    Case "OPEN" : DoOpen()
                    Case "CLOSE" : DoClose()
                    Case "PLAY" : DoPlay()
                    Case "STOP" : DoStop()
                    Case Else : SetError(261, "The driver cannot recognize the command """ & value & """.")
                End Select
            End Set
        End Property

        Private Sub SetError(ByVal code As Integer, ByVal text As String)
            mError = code
            mErrorMessage = text
        End Sub

        Private Sub ApplyTimer()
            If mInterval > 0 And mDeviceID <> 0 Then
                If tmrStatus.Interval <> mInterval Then tmrStatus.Interval = mInterval
                tmrStatus.Enabled = True
            Else
                tmrStatus.Enabled = False
            End If
        End Sub

        Private Sub tmrStatus_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrStatus.Tick
            Advance()
            RaiseEvent StatusUpdate(Me, EventArgs.Empty)
        End Sub

        Private Sub DoOpen()
            If mDeviceID <> 0 Then DoClose()
            Dim why As String
            If DeviceType <> "" And UCase(DeviceType) <> "SEQUENCER" Then
                why = "the device type is " & DeviceType & ", not Sequencer"
            Else
                Dim path As String = If(FileName, "")
                If Not IO.File.Exists(path) Then path = path.Replace("\"c, "/"c)
                why = LoadSong(path)
            End If
            If why <> "" Then
                SetError(296, "The file " & FileName & " cannot be played on the MIDI sequencer: " & why & ".")
                Exit Sub
            End If
            lastDeviceID = lastDeviceID + 1
            mDeviceID = lastDeviceID
            mLength = CInt(Math.Ceiling(endTick * 4.0 / division))
            mPosition = 0
            mMode = ModeStop
            mFrom = Nothing
            ApplyTimer()
        End Sub

        Private Sub DoClose()
            clock.Reset()
            mDeviceID = 0
            mMode = ModeNotOpen
            mLength = 0
            mPosition = 0
            mFrom = Nothing
            ApplyTimer()
        End Sub

        Private Sub DoPlay()
            If mDeviceID = 0 Then
                SetError(263, "The device is not open.")
                Exit Sub
            End If
            Advance()
            Dim start As Integer = If(mFrom, mPosition)
            mFrom = Nothing
            If start < 0 Or start > mLength Then
                SetError(282, "From " & start & " is outside the song (0 to " & mLength & ").")
                Exit Sub
            End If
            mPosition = start
            playStartSec = SecondsAt(start * division / 4.0)
            mMode = ModePlay
            clock.Restart()
            Advance()
        End Sub

        Private Sub DoStop()
            If mDeviceID = 0 Then
                SetError(263, "The device is not open.")
                Exit Sub
            End If
            Advance()
            clock.Reset()
            mMode = ModeStop
        End Sub

        ' Brings Position up to the time played so far; at the end of the song the device stops
        ' there (Mode 525, Position = Length).
        Private Sub Advance()
            If mMode <> ModePlay Then Exit Sub
            Dim tick As Double = TickAt(playStartSec + clock.Elapsed.TotalSeconds)
            If tick >= endTick Then
                clock.Reset()
                mPosition = mLength
                mMode = ModeStop
            Else
                mPosition = Math.Min(mLength, CInt(Math.Floor(tick * 4.0 / division + 0.000001)))
            End If
        End Sub

        Private Function SecondsAt(ByVal tick As Double) As Double
            Dim sec As Double = 0, prev As Double = 0, us As Double = 500000
            For i As Integer = 0 To tempoTick.Count - 1
                If tempoTick(i) >= tick Then Exit For
                sec = sec + (tempoTick(i) - prev) * us / (division * 1000000.0)
                prev = tempoTick(i)
                us = tempoUs(i)
            Next
            Return sec + (tick - prev) * us / (division * 1000000.0)
        End Function

        Private Function TickAt(ByVal sec As Double) As Double
            Dim acc As Double = 0, prev As Double = 0, us As Double = 500000
            For i As Integer = 0 To tempoTick.Count - 1
                Dim seg As Double = (tempoTick(i) - prev) * us / (division * 1000000.0)
                If acc + seg > sec Then Exit For
                acc = acc + seg
                prev = tempoTick(i)
                us = tempoUs(i)
            Next
            Return prev + (sec - acc) * division * 1000000.0 / us
        End Function

        ' Reads a standard MIDI file into division, endTick and the tempo map. Returns "" when
        ' the file is good, else why not.
        Private Function LoadSong(ByVal path As String) As String
            Dim b() As Byte
            Try
                b = IO.File.ReadAllBytes(path)
            Catch ex As Exception
                Return "cannot read the file (" & ex.Message & ")"
            End Try
            If b.Length < 14 OrElse System.Text.Encoding.ASCII.GetString(b, 0, 4) <> "MThd" Then Return "not a standard MIDI file (no MThd header)"
            Dim hdrLen As Long = Be32(b, 4)
            Dim div As Integer = b(12) * 256 + b(13)
            If hdrLen < 6 Then Return "the MThd header is too short"
            If div >= &H8000 Then Return "SMPTE time division has no song pointer"
            If div = 0 Then Return "the time division is 0"
            Dim ticks As New Collections.Generic.List(Of Long), tempos As New Collections.Generic.List(Of Integer)
            Dim p As Long = 8 + hdrLen, tracks As Integer = 0, songEnd As Long = 0
            Do While p + 8 <= b.Length
                Dim id As String = System.Text.Encoding.ASCII.GetString(b, CInt(p), 4)
                Dim n As Long = Be32(b, CInt(p + 4))
                p = p + 8
                If p + n > b.Length Then Return "chunk " & id & " runs past the end of the file"
                If id = "MTrk" Then
                    tracks = tracks + 1
                    Dim trackEnd As Long = ReadTrack(b, CInt(p), CInt(p + n), ticks, tempos)
                    If trackEnd < 0 Then Return "track " & tracks & " has a bad event"
                    songEnd = Math.Max(songEnd, trackEnd)
                End If
                p = p + n
            Loop
            If tracks = 0 Then Return "it has no MTrk track"
            division = div
            endTick = songEnd
            tempoTick = ticks
            tempoUs = tempos
            Return ""
        End Function

        ' Walks one track's events; tempo events go into the map in tick order (a later event at
        ' the same tick after an earlier one). Returns the tick of its end, -1 if malformed.
        Private Function ReadTrack(ByVal b() As Byte, ByVal p As Integer, ByVal e As Integer, ByVal ticks As Collections.Generic.List(Of Long), ByVal tempos As Collections.Generic.List(Of Integer)) As Long
            Dim t As Long = 0, running As Integer = 0
            Do While p < e
                Dim delta As Long = VarLen(b, p, e)
                If delta < 0 Or p >= e Then Return -1
                t = t + delta
                Dim st As Integer = b(p)
                If st = &HFF Then
                    If p + 1 >= e Then Return -1
                    Dim kind As Integer = b(p + 1)
                    p = p + 2
                    Dim n As Long = VarLen(b, p, e)
                    If n < 0 OrElse p + n > e Then Return -1
                    If kind = &H51 And n >= 3 Then
                        Dim us As Integer = b(p) * 65536 + b(p + 1) * 256 + b(p + 2)
                        If us > 0 Then
                            Dim i As Integer = ticks.Count
                            Do While i > 0 AndAlso ticks(i - 1) > t
                                i = i - 1
                            Loop
                            ticks.Insert(i, t)
                            tempos.Insert(i, us)
                        End If
                    End If
                    p = CInt(p + n)
                    If kind = &H2F Then Return t
                ElseIf st = &HF0 Or st = &HF7 Then
                    p = p + 1
                    Dim n As Long = VarLen(b, p, e)
                    If n < 0 OrElse p + n > e Then Return -1
                    p = CInt(p + n)
                ElseIf st > &HF0 Then
                    Return -1
                Else
                    If st >= &H80 Then
                        running = st
                        p = p + 1
                    ElseIf running = 0 Then
                        Return -1
                    End If
                    ' Program change and channel pressure carry one data byte, the rest two.
                    p = p + If((running And &HE0) = &HC0, 1, 2)
                    If p > e Then Return -1
                End If
            Loop
            Return t
        End Function

        Private Shared Function VarLen(ByVal b() As Byte, ByRef p As Integer, ByVal e As Integer) As Long
            Dim v As Long = 0
            For i As Integer = 1 To 4
                If p >= e Then Return -1
                Dim c As Integer = b(p)
                p = p + 1
                v = v * 128 + (c And &H7F)
                If c < &H80 Then Return v
            Next
            Return -1
        End Function

        Private Shared Function Be32(ByVal b() As Byte, ByVal p As Integer) As Long
            Return CLng(b(p)) * 16777216 + CLng(b(p + 1)) * 65536 + CLng(b(p + 2)) * 256 + b(p + 3)
        End Function

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then tmrStatus.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Namespace
