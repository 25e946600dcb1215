' Stand-in for Compose.exe (and ComposeX.exe, the same program), the accompaniment maker:
' "Compose.exe <speed> <echo level 1> <echo level 2> 1 <5 style files> <echo voice 1> <echo voice 2>
'  <MyVmCode> <hwnd> <StyMode> 0 0 1 3438" (FrmMain.CmdCompose_Click).
' Reads vPara.dat (5 lines, one a section: accompaniment volume, 5 programs, 5 volumes,
' 5 x InstS*10+InstM; 0 = the style's default), Data.aco (decoded with MyVmCode), InPut.bin and
' the style files (see Styles.vb). Writes 250653Kq.Tmp, a format-1 MIDI file: conductor (the
' song's tempo, time and key) and melody (the song's notes, channel 0) plain, each ending with
' 00 FF 2F 00; then, coded as FrmMain.GetMidiOut undoes it, one track a part on channels 1,2,3,4,9
' (0 bass: the style's Bass pattern, 1 pad: the chord held, 2 arpeggio: a chord tone every <speed>
' sixteenths, 3 comp: the chord on the style's Comp steps, 4 drums: the style's pattern, changed
' by the measure's drum digit), each section's style and settings from the Sty switches, and two
' echo tracks (channels 5, 6) doubling the melody with the echo voices, velocity scaled by level/9.
' StyMode <> 0 (ComposeX) plays every section on the first style. Writes cPara.dat (per section
' the five program,volume pairs used, accompaniment volume, 0; then "MMM,s" per style switch).
' Replies 0x3A-0x63; failure: Error3.msg, 0xBF.
Module Compose
    Private Const OutName As String = "250653Kq.Tmp"
    Private ReadOnly PartCh As Integer() = {1, 2, 3, 4, 9}

    Private Class StyleData
        Public Prog As Integer() = {33, 1, 25, 1, 1}
        Public Vol As Integer() = {100, 80, 80, 80, 100}
        Public Bass As String = "R"
        Public Comp As String = "x"
        Public Drums As New List(Of KeyValuePair(Of Integer, String))
    End Class

    ''' <summary>One chord stroke of a part: steps from the measure start, and pitches.</summary>
    Private Class Stroke
        Public Start As Integer
        Public Len As Integer
        Public SegEnd As Integer
        Public Pitches As Integer()
        Public Vel As Integer
    End Class

    Function Main(ByVal args As String()) As Integer
        Dim hwnd As Long = HwndArg(args, 12)
        Try
            If File.Exists(OutName) Then File.Delete(OutName)
            If args.Length <> 18 Then Throw New ApplicationException("Compose: 18 arguments expected, " & args.Length & " given.")
            Dim speed As Integer = NumArg(args(0), 1, 16, "speed code")
            Dim echoLv As Integer() = {NumArg(args(1), 0, 9, "echo level 1"), NumArg(args(2), 0, 9, "echo level 2")}
            NumArg(args(3), 0, 9, "argument 4")
            Dim echoVoice As Integer() = {Math.Max(0, NumArg(args(9), -1, 127, "echo voice 1")), Math.Max(0, NumArg(args(10), -1, 127, "echo voice 2"))}
            Dim vmCode As Integer = NumArg(args(11), 0, 255, "chord data code")
            Dim styMode As Integer = NumArg(args(13), 0, 9, "style mode")
            CheckArg(args(17))
            Dim styles(4) As StyleData
            For j As Integer = 0 To 4
                styles(j) = LoadStyle(args(If(styMode <> 0, 4, 4 + j)))
            Next
            Dim vp As Integer()() = ReadVPara()

            If Not File.Exists("Data.aco") Then Throw New ApplicationException("Cannot read the chord data Data.aco.")
            Dim acoText As String = Decode(File.ReadAllBytes("Data.aco"), vmCode)
            Dim recs As List(Of AcoRecord) = ChordList.Parse(acoText)
            If recs.Count = 0 Then Throw New ApplicationException("The chord data Data.aco is empty.")
            Dim song As MidiFile = MidiFile.LoadInput()

            Dim tsNum, tsDen As Integer
            song.TimeSig(tsNum, tsDen)
            Dim div As Integer = song.Division
            Dim mt As Integer = song.MeasureTicks()
            Dim steps As Integer = MeasureSteps(tsNum, tsDen)
            Dim half As Integer = HalfSteps(tsNum, tsDen)
            Dim beat As Integer = Math.Max(1, 16 \ tsDen)
            Dim count As Integer = recs.Count
            Dim endTick As Integer = count * mt

            Dim outp As New MidiFile With {.Format = 1, .Division = div}
            ' Conductor: the song's tempo, time and key signatures.
            Dim cond As New MidiTrack
            For Each trk As MidiTrack In song.Tracks
                For Each e As MidiEvent In trk.Events
                    If e.Status = &HFF AndAlso (e.MetaType = &H51 OrElse e.MetaType = &H58 OrElse e.MetaType = &H59) AndAlso e.Tick < endTick Then cond.Add(MidiEvent.Meta(e.Tick, e.MetaType, e.Data))
                Next
            Next
            If song.FirstMeta(&H51) Is Nothing Then cond.Add(MidiEvent.Meta(0, &H51, New Byte() {7, &HA1, &H20}))
            If song.FirstMeta(&H58) Is Nothing Then cond.Add(MidiEvent.Meta(0, &H58, New Byte() {4, 2, 24, 8}))
            outp.Tracks.Add(cond)
            ' Melody: the song's channel events on channel 0, cut at the end of the chord list.
            Dim mel As New MidiTrack
            For Each trk As MidiTrack In song.Tracks
                For Each e As MidiEvent In trk.Events
                    If e.Status >= &HF0 OrElse e.Channel = 9 Then Continue For
                    If e.IsNoteOff Then
                        mel.Add(New MidiEvent(Math.Min(e.Tick, endTick), &H80, e.Data1, 0))
                    ElseIf e.Tick < endTick Then
                        mel.Add(New MidiEvent(e.Tick, e.Kind, e.Data1, e.Data2))
                    End If
                Next
            Next
            outp.Tracks.Add(mel)

            ' Sections: the Sty switches choose section 1-5 from their measure on.
            Dim sect(count - 1) As Integer
            Dim cur As Integer = 1
            For m As Integer = 0 To count - 1
                If recs(m).StyleNo > 0 Then cur = recs(m).StyleNo
                sect(m) = cur - 1
            Next
            Dim prog(4, 4), vol(4, 4), instM(4, 4), instS(4, 4), acc(4) As Integer
            For j As Integer = 0 To 4
                acc(j) = If(vp(j)(0) > 0, Math.Min(127, vp(j)(0)), 80)
                For p As Integer = 0 To 4
                    prog(j, p) = Math.Min(128, If(vp(j)(1 + p) > 0, vp(j)(1 + p), styles(j).Prog(p)))
                    vol(j, p) = Math.Min(127, If(vp(j)(6 + p) > 0, vp(j)(6 + p), styles(j).Vol(p)))
                    instS(j, p) = vp(j)(11 + p) \ 10
                    instM(j, p) = vp(j)(11 + p) Mod 10
                Next
            Next

            ' Chords: Chord1 from the measure start (empty: the last chord goes on), Chord2 from HalfLen.
            Dim segs As New List(Of List(Of Stroke))
            Dim last As Integer() = Nothing
            For m As Integer = 0 To count - 1
                Dim c1 As Integer() = ChordTones(recs(m).Chord1)
                Dim c2 As Integer() = ChordTones(recs(m).Chord2)
                If c1 Is Nothing Then c1 = last
                If c1 Is Nothing Then c1 = c2
                Dim l As New List(Of Stroke)
                If c2 Is Nothing OrElse c1 Is Nothing Then
                    If c1 IsNot Nothing Then l.Add(New Stroke With {.Start = 0, .SegEnd = steps, .Pitches = c1})
                Else
                    l.Add(New Stroke With {.Start = 0, .SegEnd = half, .Pitches = c1})
                    l.Add(New Stroke With {.Start = half, .SegEnd = steps, .Pitches = c2})
                End If
                If l.Count > 0 Then last = l.Last().Pitches
                segs.Add(l)
            Next

            Dim stepTicks As Double = div / 4.0
            For p As Integer = 0 To 4
                Dim trk As New MidiTrack
                Dim ch As Integer = PartCh(p)
                trk.Add(MidiEvent.Meta(0, 3, Ansi.GetBytes("Part " & p)))
                For m As Integer = 0 To count - 1
                    Dim j As Integer = sect(m)
                    Dim t0 As Integer = m * mt
                    If m = 0 OrElse sect(m) <> sect(m - 1) OrElse recs(m).StyleNo > 0 Then
                        trk.Add(New MidiEvent(t0, &HC0 Or ch, Math.Max(0, prog(j, p) - 1)))
                        trk.Add(New MidiEvent(t0, &HB0 Or ch, 7, vol(j, p)))
                    End If
                    Dim strokes As List(Of Stroke)
                    If p = 4 Then
                        strokes = DrumStrokes(styles(j), recs(m).Drum, steps, half, beat)
                    Else
                        strokes = PartStrokes(p, styles(j), segs(m), speed, recs(m).Inst, beat, instM(j, p), instS(j, p))
                    End If
                    Dim factor As Double = acc(j) / 100.0 * If(instM(j, p) >= 1 AndAlso (p < 4 OrElse instM(j, p) = 1), 0.6, 1.0)
                    For Each s As Stroke In strokes
                        Dim ps As Integer() = s.Pitches.OrderBy(Function(x) x).ToArray()
                        For k As Integer = 0 To ps.Length - 1
                            Dim a As Integer = t0 + CInt(s.Start * stepTicks)
                            If p < 4 AndAlso instM(j, p) = 2 Then a += k * div \ 8
                            Dim b As Integer = t0 + CInt((s.Start + s.Len) * stepTicks)
                            If p = 4 Then b = a + CInt(stepTicks / 2)
                            If p < 4 AndAlso Not (instS(j, p) = 1 OrElse instM(j, p) = 3 OrElse p = 1) Then b -= div \ 16
                            b = Math.Min(b, t0 + mt)
                            If b <= a Then Continue For
                            trk.Note(ch, a, b - a, ps(k), Math.Max(1, Math.Min(127, CInt(s.Vel * factor))))
                        Next
                    Next
                Next
                trk.Add(MidiEvent.Meta(endTick, &H2F, New Byte() {}))
                outp.Tracks.Add(trk)
            Next

            ' Echo tracks: the melody again with the echo voices, velocity scaled by level / 9.
            Dim melNotes As List(Of MidiNote) = song.Notes().Where(Function(n) n.Channel <> 9 AndAlso n.Start < endTick).ToList()
            For k As Integer = 0 To 1
                Dim trk As New MidiTrack
                Dim ch As Integer = 5 + k
                trk.Add(MidiEvent.Meta(0, 3, Ansi.GetBytes("Echo " & (k + 1))))
                trk.Add(New MidiEvent(0, &HC0 Or ch, echoVoice(k)))
                trk.Add(New MidiEvent(0, &HB0 Or ch, 7, 100))
                If echoLv(k) > 0 Then
                    For Each n As MidiNote In melNotes
                        Dim len As Integer = Math.Max(1, Math.Min(n.Start + Math.Max(1, n.Length), endTick) - n.Start)
                        trk.Note(ch, n.Start, len, n.Key, Math.Max(1, n.Velocity * echoLv(k) \ 9))
                    Next
                End If
                trk.Add(MidiEvent.Meta(endTick, &H2F, New Byte() {}))
                outp.Tracks.Add(trk)
            Next

            ' Reply code from the inputs; every byte after the second track is coded.
            Dim sum As Long = acoText.Sum(Function(c) AscW(c))
            Dim code As Integer = &H3A + CInt((sum + speed + 3 * echoLv(0) + 5 * echoLv(1) + echoVoice(0) + echoVoice(1) + styMode) Mod 42)
            Dim bytes As Byte() = outp.ToBytes()
            Dim plainLen As Integer = 14 + MidiFile.TrackBytes(cond).Length + MidiFile.TrackBytes(mel).Length
            If SecondMarkerEnd(bytes) <> plainLen Then Throw New ApplicationException("The song's tempo, time or key data cannot be coded.")
            Dim eK As Integer = 1
            For i As Integer = plainLen To bytes.Length - 1
                If eK < 255 Then eK += 1
                bytes(i) = CByte(((bytes(i) - (code + 1) - eK) Mod 256 + 512) Mod 256)
            Next
            File.WriteAllBytes(OutName, bytes)

            Dim cp As New Text.StringBuilder
            For j As Integer = 0 To 4
                For p As Integer = 0 To 4
                    cp.Append(prog(j, p) & "," & vol(j, p) & ",")
                Next
                cp.Append(acc(j) & ",0" & vbCrLf)
            Next
            For m As Integer = 0 To count - 1
                If m = 0 OrElse recs(m).StyleNo > 0 Then cp.Append(Format(m + 1, "000") & "," & (sect(m) + 1) & vbCrLf)
            Next
            File.WriteAllText("cPara.dat", cp.ToString(), Ansi)
            PostReply(hwnd, code)
            Return 0
        Catch ex As Exception
            Return Fail("Error3.msg", hwnd, ex.Message)
        End Try
    End Function

    ''' <summary>vPara.dat: five lines of 16 numbers.</summary>
    Private Function ReadVPara() As Integer()()
        If Not File.Exists("vPara.dat") Then Throw New ApplicationException("Cannot read vPara.dat.")
        Dim lines As String() = File.ReadAllLines("vPara.dat", Ansi).Where(Function(l) l.Trim() <> "").ToArray()
        If lines.Length < 5 Then Throw New ApplicationException("vPara.dat must hold 5 lines.")
        Dim res(4)() As Integer
        For j As Integer = 0 To 4
            Dim f As String() = lines(j).Split(","c)
            If f.Length <> 16 OrElse Not f.All(Function(x) IsNumeric(x)) Then Throw New ApplicationException("vPara.dat line " & (j + 1) & " is bad.")
            res(j) = f.Select(Function(x) Math.Max(0, CInt(x))).ToArray()
        Next
        Return res
    End Function

    Private Function LoadStyle(ByVal name As String) As StyleData
        If Not File.Exists(name) Then Throw New ApplicationException("Cannot read the style file <" & name & ">.")
        Dim st As New StyleData
        Dim lines As String() = File.ReadAllLines(name, Ansi)
        Dim c As Integer = If(lines.Length > 0, lines(0).LastIndexOf(":"c), -1)
        If c < 40 OrElse Not lines(0).ToUpperInvariant().StartsWith("MTRK,") Then Throw New ApplicationException("Bad style file <" & name & ">.")
        For Each ln As String In lines.Skip(1)
            Dim q As Integer = ln.IndexOf("="c)
            If q < 0 Then Continue For
            Dim k As String = ln.Substring(0, q).Trim(), v As String = ln.Substring(q + 1).Trim()
            If k.Length = 5 AndAlso k.StartsWith("Part") AndAlso k(4) >= "0"c AndAlso k(4) <= "4"c Then
                Dim f As String() = v.Split(","c)
                Dim p As Integer = AscW(k(4)) - 48
                If f.Length = 2 AndAlso IsNumeric(f(0)) AndAlso IsNumeric(f(1)) Then st.Prog(p) = Math.Max(1, Math.Min(128, CInt(f(0)))) : st.Vol(p) = Math.Max(0, Math.Min(127, CInt(f(1))))
            ElseIf k = "Bass" AndAlso v <> "" Then
                st.Bass = v
            ElseIf k = "Comp" AndAlso v <> "" Then
                st.Comp = v
            ElseIf k.StartsWith("Drum") AndAlso IsNumeric(k.Substring(4)) AndAlso v <> "" Then
                st.Drums.Add(New KeyValuePair(Of Integer, String)(CInt(k.Substring(4)), v))
            End If
        Next
        Return st
    End Function

    ''' <summary>
    ''' Strokes of parts 0-3 in one measure. Inst digit 9 (Pause) is silent, 6 (Stop) plays the
    ''' first stroke on the downbeat for a beat, 8 (Ending) holds it to the end of the measure.
    ''' Mode 3 keeps one stroke a chord, held; InstS 1 (sustained) and mode 3 hold each note to the
    ''' next stroke.
    ''' </summary>
    Private Function PartStrokes(ByVal p As Integer, ByVal st As StyleData, ByVal segs As List(Of Stroke), ByVal speed As Integer,
                                 ByVal inst As String, ByVal beat As Integer, ByVal mode As Integer, ByVal sus As Integer) As List(Of Stroke)
        Dim res As New List(Of Stroke)
        If inst = "9" Then Return res
        For Each sg As Stroke In segs
            Dim tones As Integer() = sg.Pitches
            Dim starts As New List(Of Integer)
            For s As Integer = sg.Start To sg.SegEnd - 1
                Select Case p
                    Case 0 : If s = sg.Start OrElse PatChar(st.Bass, s) <> "."c Then starts.Add(s)
                    Case 1 : If s = sg.Start Then starts.Add(s)
                    Case 2 : If s Mod speed = 0 OrElse s = sg.Start Then starts.Add(s)
                    Case 3 : If PatChar(st.Comp, s) <> "."c Then starts.Add(s)
                End Select
            Next
            If mode = 3 AndAlso starts.Count > 1 Then starts.RemoveRange(1, starts.Count - 1)
            For i As Integer = 0 To starts.Count - 1
                Dim s As Integer = starts(i)
                Dim len As Integer = If(i + 1 < starts.Count, starts(i + 1), sg.SegEnd) - s
                If p = 3 AndAlso sus <> 1 AndAlso mode <> 3 Then len = Math.Min(len, 2)
                Dim k As New Stroke With {.Start = s, .Len = len, .SegEnd = sg.SegEnd}
                Select Case p
                    Case 0
                        Dim c As Char = If(s = sg.Start AndAlso PatChar(st.Bass, s) = "."c, "R"c, PatChar(st.Bass, s))
                        Dim pc As Integer = If(c = "T"c AndAlso tones.Length > 1, tones(1), If(c = "F"c AndAlso tones.Length > 2, tones(2), tones(0)))
                        k.Pitches = {36 + pc + If(c = "O"c, 12, 0)} : k.Vel = 100
                    Case 1
                        k.Pitches = tones.Select(Function(t) 55 + (t + 5) Mod 12).Distinct().ToArray() : k.Vel = 70
                    Case 2
                        Dim up As Integer() = tones.Select(Function(t) 60 + t).Distinct().OrderBy(Function(x) x).ToArray()
                        k.Pitches = {up(i Mod up.Length) + If((i \ up.Length) Mod 2 = 1, 12, 0)} : k.Vel = 75
                    Case Else
                        k.Pitches = tones.Select(Function(t) 60 + t).Distinct().ToArray() : k.Vel = 85
                End Select
                res.Add(k)
            Next
        Next
        If (inst = "6" OrElse inst = "8") AndAlso res.Count > 0 Then
            res = res.Take(1).ToList()
            res(0).Start = 0
            res(0).Len = If(inst = "6", beat, segs.Last().SegEnd)
        End If
        Return res
    End Function

    ''' <summary>
    ''' Drum hits of one measure from the style's pattern, changed by the drum digit: 0 Normal1
    ''' as written, 5 Normal2 hi-hats on the ride, 1 fill (snare every sixteenth of the second
    ''' half), 2/7 break (silent second half; 7 with a crash), 3 Intro2 cymbals only, 4 Intro1
    ''' side stick on the beats, 6 Stop (kick and snare on 1), 8 Ending (kick and crash on 1), 9 Pause.
    ''' </summary>
    Private Function DrumStrokes(ByVal st As StyleData, ByVal digit As String, ByVal steps As Integer, ByVal half As Integer, ByVal beat As Integer) As List(Of Stroke)
        Dim res As New List(Of Stroke)
        Dim hit = Sub(s As Integer, key As Integer, vel As Integer) res.Add(New Stroke With {.Start = s, .Len = 1, .Pitches = {key}, .Vel = vel})
        Dim cymbals As Integer() = {42, 44, 46, 49, 51, 53}
        Select Case digit
            Case "9"
            Case "6" : hit(0, 36, 110) : hit(0, 38, 110)
            Case "8" : hit(0, 36, 110) : hit(0, 49, 120)
            Case "4"
                For s As Integer = 0 To steps - 1 Step beat
                    hit(s, 37, 90)
                Next
            Case Else
                Dim anyCym As Boolean = False
                For Each d As KeyValuePair(Of Integer, String) In st.Drums
                    Dim key As Integer = d.Key
                    If digit = "3" AndAlso Not cymbals.Contains(key) Then Continue For
                    If digit = "5" AndAlso (key = 42 OrElse key = 44 OrElse key = 46) Then key = 51
                    If cymbals.Contains(key) Then anyCym = True
                    For s As Integer = 0 To steps - 1
                        If (digit = "1" OrElse digit = "2" OrElse digit = "7") AndAlso s >= half Then Exit For
                        Dim c As Char = PatChar(d.Value, s)
                        If c <> "."c Then hit(s, key, If(c = "X"c, 120, If(c = "o"c, 64, 96)))
                    Next
                Next
                If (digit = "3" OrElse digit = "5") AndAlso Not anyCym Then
                    For s As Integer = 0 To steps - 1 Step beat
                        hit(s, If(digit = "3", 37, 51), 80)
                    Next
                End If
                If digit = "1" Then
                    For s As Integer = half To steps - 1
                        hit(s, 38, 60 + 50 * (s - half) \ Math.Max(1, steps - half))
                    Next
                End If
                If digit = "7" Then hit(0, 49, 110)
        End Select
        Return res
    End Function

    Private Function PatChar(ByVal pat As String, ByVal s As Integer) As Char
        If pat.Length = 0 Then Return "."c
        Return pat(s Mod pat.Length)
    End Function

    ''' <summary>Where FrmMain.GetMidiOut starts decoding: after the second 00 FF 2F 00.</summary>
    Private Function SecondMarkerEnd(ByVal b As Byte()) As Integer
        Dim z As Integer = 0
        For i As Integer = 0 To b.Length - 4
            If b(i) = 0 AndAlso b(i + 1) = 255 AndAlso b(i + 2) = 47 AndAlso b(i + 3) = 0 Then
                z += 1
                If z = 2 Then Return i + 4
            End If
        Next
        Return -1
    End Function
End Module
