' Stand-in for GetMelo.exe, the melody importer and music generator of FrmGetML.CmdGo_Click:
'   GetMelo.exe <track> <beats> <keyDelta> <tonicNote> <tempo> <x2> <channel> <intro> <ending>
'               <volume%> <checksum> <hwnd> <mode>
' track 1-16 (Tr/Ch: the file's track when notes are on several tracks, else the channel),
' beats 2/3/4/6 (2/4, 3/4, 4/4, 6/8), keyDelta the key signature (sharps +, flats -), tonicNote the
' tonic's MIDI note (it tells major from minor), tempo in bpm, x2 = 2 doubles the durations,
' channel (FrmGetML sends 1) the melody's MIDI channel 1-16, intro/ending empty measures before and
' after, volume% scales the velocities, checksum = the first ten numbers + hwnd, mode 0 imports
' the track from InpMel.bin, mode 1 makes a melody (the track number picks the variant).
' Writes InPut.bin: format 1, a conductor (tempo, time and key signature) and the melody track.
' Reply 0x33; failure: Error4.msg and 0xBF.
Module GetMelo
    Const ReplyOk As Integer = &H33
    Const MsgFile As String = "Error4.msg"

    Function Main(ByVal args As String()) As Integer
        Dim hwnd As Long = HwndArg(args, 11)
        Try
            Dim v(12) As Long
            Dim ok As Boolean = args.Length = 13
            For i As Integer = 0 To 12
                If ok Then ok = Long.TryParse(args(i), v(i))
            Next
            If Not ok Then Return Fail(MsgFile, hwnd, "GetMelo: bad command line <" & String.Join(" ", args) & ">.")
            Dim sum As Long = hwnd
            For i As Integer = 0 To 9
                sum += v(i)
            Next
            If sum <> v(10) Then Return Fail(MsgFile, hwnd, "GetMelo: wrong check sum " & v(10) & " (expected " & sum & ").")
            Dim track As Integer = v(0), beats As Integer = v(1), sf As Integer = v(2), tonicNote As Integer = v(3)
            Dim tempo As Integer = v(4), factor As Integer = v(5), chan As Integer = v(6)
            Dim intro As Integer = v(7), ending As Integer = v(8), volume As Integer = v(9), mode As Integer = v(12)
            If track < 1 OrElse track > 16 OrElse Array.IndexOf(New Integer() {2, 3, 4, 6}, beats) < 0 OrElse sf < -7 OrElse sf > 7 _
                OrElse tonicNote < 0 OrElse tonicNote > 127 OrElse tempo < 1 OrElse tempo > 999 OrElse factor < 1 OrElse factor > 2 _
                OrElse chan < 1 OrElse chan > 16 OrElse intro < 0 OrElse intro > 16 OrElse ending < 0 OrElse ending > 16 _
                OrElse volume < 1 OrElse volume > 400 OrElse mode < 0 OrElse mode > 1 Then
                Return Fail(MsgFile, hwnd, "GetMelo: a number is out of range <" & String.Join(" ", args) & ">.")
            End If
            ' The tonic must be the signature's major tonic or its relative minor's.
            Dim minor As Boolean = tonicNote Mod 12 = KeyTonic(KeyIndex(sf, True))
            If Not minor AndAlso tonicNote Mod 12 <> KeyTonic(KeyIndex(sf, False)) Then
                Return Fail(MsgFile, hwnd, "The tonic " & PitchName(tonicNote, sf) & " is neither the major nor the minor tonic of the key signature " & sf & ".")
            End If

            Dim division As Integer = 480
            Dim melody As List(Of MidiNote)
            Dim program As Integer = -1
            If mode = 0 Then
                If Not File.Exists("InpMel.bin") Then Return Fail(MsgFile, hwnd, "Cannot find the melody file <InpMel.bin>.")
                Dim src As MidiFile
                Try
                    src = MidiFile.Load("InpMel.bin")
                Catch ex As Exception
                    Return Fail(MsgFile, hwnd, "Cannot read the melody file: " & ex.Message)
                End Try
                division = src.Division
                Dim all As List(Of MidiNote) = src.Notes()
                Dim trks As List(Of Integer) = all.Select(Function(n) n.Track).Distinct().ToList()
                Dim byTrack As Boolean = trks.Count > 1
                melody = all.Where(Function(n) If(byTrack, n.Track, n.Channel) = track - 1).ToList()
                If melody.Count = 0 Then
                    Dim have As IEnumerable(Of Integer) = all.Select(Function(n) If(byTrack, n.Track, n.Channel) + 1).Distinct().OrderBy(Function(x) x)
                    Return Fail(MsgFile, hwnd, "Tr/Ch " & Format(track, "00") & " has no notes. Notes are on " & If(byTrack, "track(s) ", "channel(s) ") & String.Join(",", have) & ".")
                End If
                ' The melody keeps the first program it was given.
                Dim pc As MidiEvent = src.Tracks(melody(0).Track).Events.FirstOrDefault(Function(e) e.Kind = &HC0 AndAlso e.Channel = melody(0).Channel)
                If pc IsNot Nothing Then program = pc.Data1
            Else
                melody = Compose(division, beats, KeyIndex(sf, minor), tonicNote, track)
                program = 0
            End If

            ' Measures of the chosen time; intro and ending are empty measures.
            Dim mt As Integer = If(beats = 6, division * 3, division * beats)
            Dim offset As Integer = intro * mt
            Dim melEnd As Integer = 0
            Dim mel As New MidiTrack
            mel.Add(MidiEvent.Meta(0, 3, Ansi.GetBytes(If(mode = 0, "Melody", "Auto Music"))))
            If program >= 0 Then mel.Add(New MidiEvent(0, &HC0 Or (chan - 1), program))
            For Each n As MidiNote In melody
                Dim len As Integer = Math.Max(1, n.Length) * factor
                Dim vel As Integer = Math.Max(1, Math.Min(127, CInt(Math.Round(n.Velocity * volume / 100.0))))
                mel.Note(chan - 1, offset + n.Start * factor, len, n.Key, vel)
                melEnd = Math.Max(melEnd, offset + n.Start * factor + len)
            Next
            Dim endTick As Integer = ((melEnd + mt - 1) \ mt + ending) * mt
            mel.Add(MidiEvent.Meta(endTick, &H2F, New Byte() {}))

            Dim cond As New MidiTrack
            Dim us As Integer = CInt(60000000 \ tempo)
            cond.Add(MidiEvent.Meta(0, &H51, New Byte() {CByte((us >> 16) And 255), CByte((us >> 8) And 255), CByte(us And 255)}))
            If beats = 6 Then
                cond.Add(MidiEvent.Meta(0, &H58, New Byte() {6, 3, 36, 8}))
            Else
                cond.Add(MidiEvent.Meta(0, &H58, New Byte() {CByte(beats), 2, 24, 8}))
            End If
            cond.Add(MidiEvent.Meta(0, &H59, New Byte() {CByte(sf And 255), CByte(If(minor, 1, 0))}))
            cond.Add(MidiEvent.Meta(endTick, &H2F, New Byte() {}))

            Dim outFile As New MidiFile With {.Format = 1, .Division = division}
            outFile.Tracks.Add(cond)
            outFile.Tracks.Add(mel)
            outFile.Save("InPut.bin")
            PostReply(hwnd, ReplyOk)
            Return 0
        Catch ex As Exception
            Return Fail(MsgFile, hwnd, "GetMelo: " & ex.Message)
        End Try
    End Function

    ''' <summary>An eight-measure tune over I I IV V | I IV V I: downbeats on the chord tone nearest
    ''' the last note, steps of the scale in between, the dominant at the end of measure 4 and the
    ''' tonic held through the last measure. The seed picks the rhythm and the steps.</summary>
    Function Compose(ByVal division As Integer, ByVal beats As Integer, ByVal key As Integer, ByVal tonicNote As Integer, ByVal seed As Integer) As List(Of MidiNote)
        Dim rnd As New Random(seed)
        Dim steps As Integer() = ScaleSteps(key)
        Dim chords As Integer() = {0, 0, 3, 4, 0, 3, 4, 0}
        ' A beat is a quarter (2/4, 3/4, 4/4) or a dotted quarter of three eighths (6/8).
        Dim nBeats As Integer = If(beats = 6, 2, beats)
        Dim beat As Integer = If(beats = 6, division * 3 \ 2, division)
        Dim res As New List(Of MidiNote)
        Dim deg As Integer = 0, t As Integer = 0
        For m As Integer = 0 To 7
            For b As Integer = 0 To nBeats - 1
                Dim durs As Integer()
                If m = 7 Then
                    durs = {beat * nBeats}
                ElseIf (m = 3 AndAlso b = nBeats - 1) OrElse rnd.Next(100) < 55 Then
                    durs = {beat}
                ElseIf beats = 6 Then
                    durs = {division, division \ 2}
                Else
                    durs = {division \ 2, division \ 2}
                End If
                For i As Integer = 0 To durs.Length - 1
                    If m = 7 Then
                        deg = If(deg > 3, 7, 0)
                    ElseIf m = 3 AndAlso b = nBeats - 1 Then
                        deg = If(deg > 1, 4, -3)
                    ElseIf b = 0 AndAlso i = 0 Then
                        Dim root As Integer = chords(m), c As Integer = 99
                        For d As Integer = -3 To 9
                            Dim r As Integer = ((d - root) Mod 7 + 7) Mod 7
                            If (r = 0 OrElse r = 2 OrElse r = 4) AndAlso Math.Abs(d - deg) < Math.Abs(c - deg) + rnd.Next(2) Then c = d
                        Next
                        deg = c
                    Else
                        Dim stp As Integer = New Integer() {-2, -1, -1, 1, 1, 2}(rnd.Next(6))
                        deg = If(deg + stp < -3 OrElse deg + stp > 9, deg - stp, deg + stp)
                    End If
                    Dim pitch As Integer = tonicNote + 12 * CInt(Math.Floor(deg / 7.0)) + steps(((deg Mod 7) + 7) Mod 7)
                    res.Add(New MidiNote With {.Key = pitch, .Velocity = If(b = 0 AndAlso i = 0, 100, 84), .Start = t, .Length = durs(i)})
                    t += durs(i)
                Next
                If m = 7 Then Exit For
            Next
        Next
        Return res
    End Function
End Module
