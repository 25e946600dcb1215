' Stand-in for KeyFindr.exe, the key detector of FrmKeys and FrmGetML:
'   KeyFindr.exe <hwnd> 3438 <hwnd + 3438 + 19962005> <mode>
' It reads InPut.bin and scores each of the 28 keys (BngGm order) by the note time on its scale,
' with extra weight for the tonic and for a song that starts or ends on it (drums, channel 10, are
' left out). KeyCode.dat gets the index of the song's key; KeysData.Aco gets 15-char lines
' "MMM:NN;name": mode 0 one line for measure 001, mode 1 a line wherever the key changes, judged on
' phrases of four measures. Reply 0x2E; failure 0xBF.
Module KeyFindr
    Const ReplyOk As Integer = &H2E
    Const Phrase As Integer = 4

    Function Main(ByVal args As String()) As Integer
        Dim hwnd As Long = HwndArg(args, 0)
        Try
            If args.Length <> 4 Then Return Failed(hwnd, "KeyFindr: bad command line <" & String.Join(" ", args) & ">.")
            CheckArg(args(1))
            NumArg(args(2), hwnd + 3438 + 19962005, hwnd + 3438 + 19962005, "check sum")
            Dim mode As Integer = NumArg(args(3), 0, 1, "mode")
            If Not File.Exists("InPut.bin") Then Return Failed(hwnd, "KeyFindr: no InPut.bin.")
            Dim song As MidiFile = MidiFile.LoadInput()
            Dim notes As List(Of MidiNote) = song.Notes().Where(Function(n) n.Channel <> 9 AndAlso n.Length > 0).ToList()
            If notes.Count = 0 Then Return Failed(hwnd, "KeyFindr: no notes.")
            Dim mt As Integer = song.MeasureTicks()
            Dim songEnd As Integer = notes.Max(Function(n) n.Start + n.Length)

            ' The whole song: the first and the last note count for their pitch as tonic.
            Dim firstPc As Integer = notes.First().Key Mod 12
            Dim lastStart As Integer = notes.Max(Function(n) n.Start)
            Dim lastPc As Integer = notes.Where(Function(n) n.Start = lastStart).Min(Function(n) n.Key) Mod 12
            Dim whole As Integer = BestKey(MidiNote.PitchTime(notes, 0, songEnd), firstPc, lastPc, -1, 0)

            Dim lines As New List(Of String)
            If mode = 0 Then
                lines.Add(KeyLine(1, whole))
            Else
                ' Phrase by phrase; a phrase changes the key only when another key fits it clearly
                ' better than the one in force (the song's key before the first phrase).
                Dim cur As Integer = whole
                For m As Integer = 0 To (songEnd - 1) \ mt Step Phrase
                    If m + 1 > 250 Then Exit For
                    Dim t As Double() = MidiNote.PitchTime(notes, m * mt, (m + Phrase) * mt)
                    Dim fp As Integer = If(m = 0, firstPc, -1)
                    Dim lp As Integer = If((m + Phrase) * mt > lastStart, lastPc, -1)
                    Dim best As Integer = BestKey(t, fp, lp, cur, 0.15 * t.Sum())
                    If lines.Count = 0 OrElse best <> cur Then lines.Add(KeyLine(m + 1, best))
                    cur = best
                Next
            End If
            File.WriteAllText("KeyCode.dat", whole & vbCrLf, Ansi)
            File.WriteAllText("KeysData.Aco", String.Join("", lines.Select(Function(s) s & vbCrLf)), Ansi)
            PostReply(hwnd, ReplyOk)
            Return 0
        Catch ex As Exception
            Return Failed(hwnd, "KeyFindr: " & ex.Message)
        End Try
    End Function

    Function Failed(ByVal hwnd As Long, ByVal text As String) As Integer
        Console.Error.WriteLine(text)
        PostReply(hwnd, ReplyFailed)
        Return 1
    End Function

    ''' <summary>"MMM:NN;name", 15 chars, as FrmKeys.LoadKeyChData reads it.</summary>
    Function KeyLine(ByVal measure As Integer, ByVal key As Integer) As String
        Return Format(measure, "000") & ":" & Format(key, "00") & ";" & KeyNames(key)
    End Function

    ''' <summary>Time on the scale minus time off it, plus half the tonic's time, plus a quarter of
    ''' all time for starting and for ending on the tonic (firstPc/lastPc -1: not in this span).
    ''' A minor key does not lose its raised seventh. The key "cur" wins unless another key beats it
    ''' by more than "keep".</summary>
    Function BestKey(ByVal t As Double(), ByVal firstPc As Integer, ByVal lastPc As Integer, ByVal cur As Integer, ByVal keep As Double) As Integer
        Dim total As Double = t.Sum()
        If total = 0 AndAlso cur >= 0 Then Return cur
        Dim best As Integer = 0, bestScore As Double = Double.MinValue
        Dim curScore As Double = 0
        For k As Integer = 0 To 27
            Dim scale As Integer() = ScaleOf(k)
            Dim tonic As Integer = KeyTonic(k)
            Dim s As Double = 0
            For pc As Integer = 0 To 11
                If scale.Contains(pc) Then
                    s += t(pc)
                ElseIf Not (KeyIsMinor(k) AndAlso pc = (tonic + 11) Mod 12) Then
                    s -= t(pc)
                End If
            Next
            s += 0.5 * t(tonic)
            If firstPc = tonic Then s += 0.25 * total
            If lastPc = tonic Then s += 0.25 * total
            If s > bestScore Then best = k : bestScore = s
            If k = cur Then curScore = s
        Next
        If cur >= 0 AndAlso bestScore - curScore <= keep Then Return cur
        Return best
    End Function
End Module
