' Stand-in for MakeAco.exe, the chord maker: "MakeAco.exe <AccMode> <hwnd> 3438 <nSectLenIdx>".
' Reads the song InPut.bin and the key list KeysData.Aco ("MMM:NN;name": key NN from measure MMM
' on) and writes the chord list Data.aco (see Common/ChordList.vb). Each half measure gets the
' key's diatonic triad (AccMode 2-4 may also use the dominant seventh) whose tones cover most of
' its note time; style switch 1 on measure 0, then the next style every 8 * (nSectLenIdx + 1)
' measures (never on the last); drum digit 4 (Intro1) on measure 0 and 1 (Fill1) before each
' switch; the mode byte is AccMode. Replies 0x31-0x39 (the Data.aco code); failure: Error2.msg, 0xBF.
Module MakeAco
    Function Main(ByVal args As String()) As Integer
        Dim hwnd As Long = HwndArg(args, 1)
        Try
            If args.Length <> 4 Then Throw New ApplicationException("Usage: MakeAco.exe <AccMode 1-4> <hwnd> 3438 <SectLenIdx>")
            Dim accMode As Integer = NumArg(args(0), 1, 4, "accompaniment mode")
            CheckArg(args(2))
            Dim sectIdx As Integer = NumArg(args(3), 0, Integer.MaxValue, "section length index")

            Dim song As MidiFile = MidiFile.LoadInput()
            Dim notes As List(Of MidiNote) = song.Notes().Where(Function(n) n.Channel <> 9).ToList()
            If notes.Count = 0 Then Throw New ApplicationException("No notes found in InPut.bin.")
            Dim num, den As Integer
            song.TimeSig(num, den)
            Dim mt As Integer = song.MeasureTicks()
            Dim halfTicks As Integer = HalfSteps(num, den) * song.Division \ 4
            Dim count As Integer = song.MeasureCount()
            If count > 256 Then Throw New ApplicationException("The song has " & count & " measures; at most 256 can get chords.")

            Dim keyFrom As List(Of KeyValuePair(Of Integer, Integer)) = ReadKeys(song)
            Dim sectLen As Integer = 8 * (sectIdx + 1)
            Dim recs As New List(Of AcoRecord)
            Dim lastChord As String = ""
            Dim style As Integer = 0
            For m As Integer = 0 To count - 1
                Dim key As Integer = keyFrom(0).Value
                For Each k As KeyValuePair(Of Integer, Integer) In keyFrom
                    If k.Key <= m Then key = k.Value
                Next
                Dim r As New AcoRecord With {.Measure = m, .Mode = CStr(accMode)}
                Dim c1 As String = BestChord(notes, m * mt, m * mt + halfTicks, key, accMode)
                Dim c2 As String = BestChord(notes, m * mt + halfTicks, (m + 1) * mt, key, accMode)
                If c1 = "" Then c1 = If(lastChord = "", ChordForm(KeyTonic(key), KeySharps(key), If(KeyIsMinor(key), "m", "")), lastChord)
                r.Chord1 = c1
                If c2 <> "" AndAlso c2 <> c1 Then r.Chord2 = c2 : lastChord = c2 Else lastChord = c1
                If m = 0 Then
                    style = 1 : r.Style = "1" : r.Drum = "4"
                ElseIf IsSwitch(m, sectLen, count) Then
                    style = style Mod 5 + 1 : r.Style = CStr(style)
                End If
                If m > 0 AndAlso IsSwitch(m + 1, sectLen, count) Then r.Drum = "1"
                recs.Add(r)
            Next

            Dim text As String = String.Concat(recs.Select(Function(x) x.ToText()))
            Dim code As Integer = &H31 + (count + notes.Count) Mod 9
            File.WriteAllBytes("Data.aco", Encode(text, code))
            PostReply(hwnd, code)
            Return 0
        Catch ex As Exception
            Return Fail("Error2.msg", hwnd, ex.Message)
        End Try
    End Function

    ''' <summary>A style switch falls every section length, never on measure 0 or the last.</summary>
    Private Function IsSwitch(ByVal m As Integer, ByVal sectLen As Integer, ByVal count As Integer) As Boolean
        Return m > 0 AndAlso m Mod sectLen = 0 AndAlso m < count - 1
    End Function

    ''' <summary>
    ''' The key list as (0-based first measure, key index), sorted; from KeysData.Aco, else the
    ''' song's key signature (none: C major).
    ''' </summary>
    Private Function ReadKeys(ByVal song As MidiFile) As List(Of KeyValuePair(Of Integer, Integer))
        Dim res As New List(Of KeyValuePair(Of Integer, Integer))
        If File.Exists("KeysData.Aco") Then
            For Each ln As String In File.ReadAllLines("KeysData.Aco", Ansi)
                If ln.Length >= 6 AndAlso ln(3) = ":"c AndAlso IsNumeric(ln.Substring(0, 3)) AndAlso IsNumeric(ln.Substring(4, 2)) Then
                    Dim k As Integer = CInt(ln.Substring(4, 2))
                    If k >= 0 AndAlso k <= 27 Then res.Add(New KeyValuePair(Of Integer, Integer)(Math.Max(0, CInt(ln.Substring(0, 3)) - 1), k))
                End If
            Next
        End If
        If res.Count = 0 Then
            Dim sf As Integer, minor As Boolean
            song.KeySig(sf, minor)
            If sf < -6 Then sf += 12
            res.Add(New KeyValuePair(Of Integer, Integer)(0, If(sf <= 7, KeyIndex(sf, minor), 0)))
        End If
        Return res.OrderBy(Function(x) x.Key).ToList()
    End Function

    ''' <summary>
    ''' The diatonic chord of the key whose tones cover most note time in [t0, t1), in 5-slot
    ''' form; "" when no note sounds there. Ties go to I, V, V7, IV, vi, ii, iii, vii in that
    ''' order, so V7 (AccMode 2-4) wins only when its seventh sounds.
    ''' </summary>
    Private Function BestChord(ByVal notes As List(Of MidiNote), ByVal t0 As Integer, ByVal t1 As Integer, ByVal key As Integer, ByVal accMode As Integer) As String
        Dim weight As Double() = MidiNote.PitchTime(notes, t0, t1)
        If weight.Sum() = 0 Then Return ""
        Dim sc As Integer() = ScaleOf(key)
        Dim best As String = "", bestScore As Double = -1
        For Each deg As Integer In New Integer() {0, 4, -1, 3, 5, 1, 2, 6}
            Dim tones As Integer(), quality As String, root As Integer
            If deg < 0 Then
                If accMode = 1 Then Continue For
                root = sc(4) : quality = "7"
                tones = New Integer() {root, (root + 4) Mod 12, (root + 7) Mod 12, (root + 10) Mod 12}
            Else
                root = sc(deg)
                tones = New Integer() {root, sc((deg + 2) Mod 7), sc((deg + 4) Mod 7)}
                Dim third As Integer = (tones(1) - root + 12) Mod 12, fifth As Integer = (tones(2) - root + 12) Mod 12
                quality = If(third = 3, If(fifth = 6, "o", "m"), "")
            End If
            Dim score As Double = tones.Sum(Function(t) weight(t))
            If score > bestScore Then bestScore = score : best = ChordForm(root, KeySharps(key), quality)
        Next
        Return best
    End Function
End Module
