' Part of the helper stand-ins (stubs/): a small reader and writer of standard MIDI files
' (MThd, MTrk), shared by all of them.

''' <summary>One event of a track, at an absolute tick.</summary>
Public Class MidiEvent
    Public Tick As Integer
    ''' <summary>&amp;H80-&amp;HEF channel messages, &amp;HFF meta, &amp;HF0/&amp;HF7 system exclusive.</summary>
    Public Status As Integer
    Public Data1 As Integer
    Public Data2 As Integer
    Public MetaType As Integer
    Public Data As Byte() = New Byte() {}

    Public Sub New(ByVal tick As Integer, ByVal status As Integer, Optional ByVal data1 As Integer = 0, Optional ByVal data2 As Integer = 0)
        Me.Tick = tick : Me.Status = status : Me.Data1 = data1 : Me.Data2 = data2
    End Sub

    Public Shared Function Meta(ByVal tick As Integer, ByVal metaType As Integer, ByVal data As Byte()) As MidiEvent
        Dim e As New MidiEvent(tick, &HFF)
        e.MetaType = metaType : e.Data = data
        Return e
    End Function

    Public ReadOnly Property Kind As Integer
        Get
            Return If(Status < &HF0, Status And &HF0, Status)
        End Get
    End Property

    Public ReadOnly Property Channel As Integer
        Get
            Return Status And &HF
        End Get
    End Property

    Public ReadOnly Property IsNoteOn As Boolean
        Get
            Return Kind = &H90 AndAlso Data2 > 0
        End Get
    End Property

    Public ReadOnly Property IsNoteOff As Boolean
        Get
            Return Kind = &H80 OrElse (Kind = &H90 AndAlso Data2 = 0)
        End Get
    End Property
End Class

''' <summary>A note made of a note-on and its note-off.</summary>
Public Class MidiNote
    Public Track As Integer
    Public Channel As Integer
    Public Key As Integer
    Public Velocity As Integer
    Public Start As Integer
    Public Length As Integer

    ''' <summary>Note time of each pitch class (0 = C) inside ticks [a, b); a note of no length
    ''' counts as one tick.</summary>
    Public Shared Function PitchTime(ByVal notes As IEnumerable(Of MidiNote), ByVal a As Integer, ByVal b As Integer) As Double()
        Dim t(11) As Double
        For Each n As MidiNote In notes
            Dim d As Integer = Math.Min(b, n.Start + Math.Max(1, n.Length)) - Math.Max(a, n.Start)
            If d > 0 Then t(n.Key Mod 12) += d
        Next
        Return t
    End Function
End Class

Public Class MidiTrack
    Public Events As New List(Of MidiEvent)

    Public Sub Add(ByVal e As MidiEvent)
        Events.Add(e)
    End Sub

    Public Sub Note(ByVal channel As Integer, ByVal tick As Integer, ByVal length As Integer, ByVal key As Integer, ByVal velocity As Integer)
        Events.Add(New MidiEvent(tick, &H90 Or channel, key, velocity))
        Events.Add(New MidiEvent(tick + length, &H80 Or channel, key, 0))
    End Sub

    ''' <summary>The tick of the last event; 0 when there is none.</summary>
    Public Function EndTick() As Integer
        Return If(Events.Count = 0, 0, Events.Max(Function(e) e.Tick))
    End Function
End Class

Public Class MidiFile
    Public Format As Integer = 1
    Public Division As Integer = 480
    Public Tracks As New List(Of MidiTrack)

    Public Shared Function Load(ByVal path As String) As MidiFile
        Return Parse(File.ReadAllBytes(path))
    End Function

    ''' <summary>The song the program leaves in InPut.bin; else "Cannot read InPut.bin: why".</summary>
    Public Shared Function LoadInput() As MidiFile
        Try
            Return Load("InPut.bin")
        Catch ex As Exception
            Throw New ApplicationException("Cannot read InPut.bin: " & ex.Message)
        End Try
    End Function

    Public Shared Function Parse(ByVal b As Byte()) As MidiFile
        Dim m As New MidiFile
        If b.Length < 14 OrElse Text.Encoding.ASCII.GetString(b, 0, 4) <> "MThd" Then Throw New InvalidDataException("Not a standard MIDI file.")
        Dim hlen As Integer = Be32(b, 4)
        m.Format = Be16(b, 8)
        Dim ntrk As Integer = Be16(b, 10)
        m.Division = Be16(b, 12)
        ' The Standard MIDI File format also allows an SMPTE time division, marked by the top bit
        ' of this field; this reader throws on that, and on zero, instead of reading it.
        If m.Division <= 0 OrElse m.Division >= &H8000 Then Throw New InvalidDataException("Unsupported MIDI time division.")
        Dim p As Integer = 8 + hlen
        For t As Integer = 1 To ntrk
            If p + 8 > b.Length OrElse Text.Encoding.ASCII.GetString(b, p, 4) <> "MTrk" Then Throw New InvalidDataException("Track " & t & " is missing.")
            Dim tlen As Integer = Be32(b, p + 4)
            Dim q As Integer = p + 8
            Dim qEnd As Integer = Math.Min(b.Length, q + tlen)
            Dim trk As New MidiTrack
            Dim tick As Integer = 0
            Dim running As Integer = 0
            While q < qEnd
                tick += ReadVar(b, q)
                Dim st As Integer = b(q)
                If st >= &H80 Then
                    q += 1
                Else
                    st = running
                    If st = 0 Then Throw New InvalidDataException("Bad running status.")
                End If
                If st = &HFF Then
                    Dim mt As Integer = b(q) : q += 1
                    Dim ln As Integer = ReadVar(b, q)
                    Dim e As MidiEvent = MidiEvent.Meta(tick, mt, Slice(b, q, ln))
                    q += ln
                    trk.Add(e)
                    If mt = &H2F Then Exit While
                ElseIf st = &HF0 OrElse st = &HF7 Then
                    Dim ln As Integer = ReadVar(b, q)
                    Dim e As New MidiEvent(tick, st)
                    e.Data = Slice(b, q, ln)
                    q += ln
                    trk.Add(e)
                Else
                    running = st
                    Dim k As Integer = st And &HF0
                    Dim d1 As Integer = b(q) : q += 1
                    Dim d2 As Integer = 0
                    If k <> &HC0 AndAlso k <> &HD0 Then d2 = b(q) : q += 1
                    trk.Add(New MidiEvent(tick, st, d1, d2))
                End If
            End While
            m.Tracks.Add(trk)
            p += 8 + tlen
        Next
        Return m
    End Function

    Public Sub Save(ByVal path As String)
        File.WriteAllBytes(path, ToBytes())
    End Sub

    ''' <summary>The file's bytes; each track sorted by tick and closed by one end-of-track.</summary>
    Public Function ToBytes() As Byte()
        Dim o As New List(Of Byte)
        o.AddRange(Text.Encoding.ASCII.GetBytes("MThd"))
        Put32(o, 6) : Put16(o, Format) : Put16(o, Tracks.Count) : Put16(o, Division)
        For Each trk As MidiTrack In Tracks
            o.AddRange(TrackBytes(trk))
        Next
        Return o.ToArray()
    End Function

    Public Shared Function TrackBytes(ByVal trk As MidiTrack) As Byte()
        Dim body As New List(Of Byte)
        ' Note-offs go before note-ons at the same tick; a stable sort keeps the rest in order.
        Dim evs As List(Of MidiEvent) = trk.Events.Where(Function(x) Not (x.Status = &HFF AndAlso x.MetaType = &H2F)) _
            .Select(Function(x, i) New With {.E = x, .I = i}) _
            .OrderBy(Function(x) x.E.Tick).ThenBy(Function(x) If(x.E.IsNoteOff, 0, 1)).ThenBy(Function(x) x.I) _
            .Select(Function(x) x.E).ToList()
        Dim last As Integer = 0
        Dim endTick As Integer = trk.EndTick()
        For Each e As MidiEvent In evs
            PutVar(body, e.Tick - last) : last = e.Tick
            If e.Status = &HFF Then
                body.Add(&HFF) : body.Add(CByte(e.MetaType)) : PutVar(body, e.Data.Length) : body.AddRange(e.Data)
            ElseIf e.Status = &HF0 OrElse e.Status = &HF7 Then
                body.Add(CByte(e.Status)) : PutVar(body, e.Data.Length) : body.AddRange(e.Data)
            Else
                body.Add(CByte(e.Status)) : body.Add(CByte(e.Data1 And &H7F))
                If e.Kind <> &HC0 AndAlso e.Kind <> &HD0 Then body.Add(CByte(e.Data2 And &H7F))
            End If
        Next
        PutVar(body, endTick - last) : body.AddRange(New Byte() {&HFF, &H2F, 0})
        Dim o As New List(Of Byte)
        o.AddRange(Text.Encoding.ASCII.GetBytes("MTrk"))
        Put32(o, body.Count)
        o.AddRange(body)
        Return o.ToArray()
    End Function

    ''' <summary>Bpm of the first tempo event; 120 when there is none.</summary>
    Public Function Tempo() As Integer
        Dim e As MidiEvent = FirstMeta(&H51)
        If e Is Nothing OrElse e.Data.Length < 3 Then Return 120
        Dim us As Integer = (CInt(e.Data(0)) << 16) Or (CInt(e.Data(1)) << 8) Or e.Data(2)
        ' The tempo meta stores microseconds per quarter note, which can mean a fractional bpm;
        ' this gives only the rounded whole number. For example, 500000 µs gives 120.
        Return CInt(Math.Round(60000000.0 / us))
    End Function

    ''' <summary>The first time signature; 4/4 when there is none.</summary>
    Public Sub TimeSig(ByRef num As Integer, ByRef den As Integer)
        Dim e As MidiEvent = FirstMeta(&H58)
        num = 4 : den = 4
        If e Is Nothing OrElse e.Data.Length < 2 Then Exit Sub
        ' A time-signature meta carries four bytes in the standard; only the numerator and the
        ' power-of-two denominator are read here, and the clocks-per-click and 32nds-per-quarter
        ' bytes are ignored.
        num = e.Data(0) : den = 1 << e.Data(1)
    End Sub

    ''' <summary>The first key signature (sharps positive, flats negative); False when none.</summary>
    Public Function KeySig(ByRef sf As Integer, ByRef minor As Boolean) As Boolean
        Dim e As MidiEvent = FirstMeta(&H59)
        sf = 0 : minor = False
        If e Is Nothing OrElse e.Data.Length < 2 Then Return False
        sf = CSByte(If(e.Data(0) > 127, CInt(e.Data(0)) - 256, e.Data(0)))
        minor = e.Data(1) <> 0
        Return True
    End Function

    ''' <summary>Ticks in one measure of the first time signature.</summary>
    Public Function MeasureTicks() As Integer
        Dim num, den As Integer
        TimeSig(num, den)
        Return Division * 4 * num \ den
    End Function

    ''' <summary>Measures up to the last event of any track (empty measures at the end count), at
    ''' least 1: the song's length as LoadMidi reports it and MakeAco gives it chords.</summary>
    Public Function MeasureCount() As Integer
        Dim mt As Integer = MeasureTicks()
        Dim last As Integer = Tracks.Select(Function(t) t.EndTick()).DefaultIfEmpty(0).Max()
        Return Math.Max(1, (last + mt - 1) \ mt)
    End Function

    Public Function FirstMeta(ByVal metaType As Integer) As MidiEvent
        Dim found As MidiEvent = Nothing
        For Each trk As MidiTrack In Tracks
            For Each e As MidiEvent In trk.Events
                If e.Status = &HFF AndAlso e.MetaType = metaType Then
                    If found Is Nothing OrElse e.Tick < found.Tick Then found = e
                    Exit For
                End If
            Next
        Next
        Return found
    End Function

    ''' <summary>All notes of all tracks, in order of start.</summary>
    Public Function Notes() As List(Of MidiNote)
        Dim res As New List(Of MidiNote)
        For t As Integer = 0 To Tracks.Count - 1
            Dim open As New Dictionary(Of Integer, Queue(Of MidiNote))
            For Each e As MidiEvent In Tracks(t).Events
                Dim id As Integer = e.Channel * 128 + e.Data1
                If e.IsNoteOn Then
                    Dim n As New MidiNote With {.Track = t, .Channel = e.Channel, .Key = e.Data1, .Velocity = e.Data2, .Start = e.Tick}
                    If Not open.ContainsKey(id) Then open(id) = New Queue(Of MidiNote)
                    open(id).Enqueue(n)
                    res.Add(n)
                ElseIf e.IsNoteOff AndAlso open.ContainsKey(id) AndAlso open(id).Count > 0 Then
                    Dim n As MidiNote = open(id).Dequeue()
                    n.Length = e.Tick - n.Start
                End If
            Next
        Next
        Return res.OrderBy(Function(n) n.Start).ThenBy(Function(n) n.Key).ToList()
    End Function

    Public Shared Function Be16(ByVal b As Byte(), ByVal p As Integer) As Integer
        Return (CInt(b(p)) << 8) Or b(p + 1)
    End Function

    Public Shared Function Be32(ByVal b As Byte(), ByVal p As Integer) As Integer
        Return (CInt(b(p)) << 24) Or (CInt(b(p + 1)) << 16) Or (CInt(b(p + 2)) << 8) Or b(p + 3)
    End Function

    Private Shared Function ReadVar(ByVal b As Byte(), ByRef p As Integer) As Integer
        Dim v As Integer = 0
        Do
            Dim c As Integer = b(p) : p += 1
            v = (v << 7) Or (c And &H7F)
            If c < &H80 Then Return v
        Loop
    End Function

    Private Shared Function Slice(ByVal b As Byte(), ByVal p As Integer, ByVal n As Integer) As Byte()
        Dim r(n - 1) As Byte
        Array.Copy(b, p, r, 0, n)
        Return r
    End Function

    Public Shared Sub PutVar(ByVal o As List(Of Byte), ByVal v As Integer)
        Dim s As New Stack(Of Byte)
        s.Push(CByte(v And &H7F))
        v >>= 7
        While v > 0
            s.Push(CByte((v And &H7F) Or &H80))
            v >>= 7
        End While
        o.AddRange(s)
    End Sub

    Private Shared Sub Put16(ByVal o As List(Of Byte), ByVal v As Integer)
        o.Add(CByte((v >> 8) And &HFF)) : o.Add(CByte(v And &HFF))
    End Sub

    Private Shared Sub Put32(ByVal o As List(Of Byte), ByVal v As Integer)
        o.Add(CByte((v >> 24) And &HFF)) : o.Add(CByte((v >> 16) And &HFF)) : o.Add(CByte((v >> 8) And &HFF)) : o.Add(CByte(v And &HFF))
    End Sub
End Class
