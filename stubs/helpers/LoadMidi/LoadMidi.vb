' Stand-in for LoadMidi.exe, the song loader of FrmMain.CmdGetNote_Click:
'   LoadMidi.exe /<LoadModeIdx> InPut.bin <hwnd> 3438
' It reads the song and writes Notes.aco, whose first line FrmMain.SetMusicType reads from the
' right: "<count>,<sign>,<tonic>,<measures>,<tempo>,<n/d>", e.g. "2,+,D,10,100,3/4". Further lines:
'   <measure count>
'   <division>,<ticks per measure>
'   <key index 0-27 in BngGm order, -1 when the key part is none of the 28>
'   <load mode 0 Simple, 1 Mixing, 2 Complex>
'   one line per measure "MMM:<slot>[|<slot>]": the pitch classes sounding in each chord slot,
'   most note time first ("-" = none); Simple gives one slot a measure, Complex two (the halves),
'   Mixing two only where the halves' strongest pitch classes differ.
' Success: Error1.msg holds this helper's check number, reply 0x30. Failure: Error1.msg holds the
' message (starting with "!" when the notes are on several tracks or channels), reply 0xBF.
Module LoadMidi
    ' LoadMidi's own fixed check number (FrmMain keeps the first one it sees as StrTestCnt).
    Const CheckNo As String = "61843"
    Const ReplyOk As Integer = &H30
    Const MsgFile As String = "Error1.msg"

    Function Main(ByVal args As String()) As Integer
        Dim hwnd As Long = HwndArg(args, 2)
        Try
            If File.Exists("Notes.aco") Then File.Delete("Notes.aco")
            If args.Length <> 4 OrElse Not args(0).StartsWith("/") Then Return Fail(MsgFile, hwnd, "LoadMidi: bad command line <" & String.Join(" ", args) & ">.")
            Dim mode As Integer = NumArg(args(0).Substring(1), 0, 2, "load mode")
            CheckArg(args(3))
            If Not File.Exists(args(1)) Then Return Fail(MsgFile, hwnd, "Cannot find the song data <" & args(1) & ">.")
            Dim song As MidiFile
            Try
                song = MidiFile.Load(args(1))
            Catch ex As Exception
                Return Fail(MsgFile, hwnd, "Cannot read the song: " & ex.Message)
            End Try
            Dim notes As List(Of MidiNote) = song.Notes()
            If notes.Count = 0 Then Return Fail(MsgFile, hwnd, "There are no notes in this song.")
            ' The melody must be alone: one track and one channel (numbered 1-16 as the importer's Tr/Ch).
            Dim trks As List(Of Integer) = notes.Select(Function(n) n.Track + 1).Distinct().OrderBy(Function(t) t).ToList()
            Dim chans As List(Of Integer) = notes.Select(Function(n) n.Channel + 1).Distinct().OrderBy(Function(c) c).ToList()
            If trks.Count > 1 Then
                Return Fail(MsgFile, hwnd, "!The notes are on " & trks.Count & " tracks (" & String.Join(",", trks) & "). Import the melody track.")
            End If
            If chans.Count > 1 Then
                Return Fail(MsgFile, hwnd, "!The notes are on " & chans.Count & " channels (" & String.Join(",", chans) & "). Import the melody channel.")
            End If

            ' Key part: the signature's count and sign, and the last note spelled for the signature.
            Dim sf As Integer = 0, minor As Boolean
            song.KeySig(sf, minor)
            Dim lastStart As Integer = notes.Max(Function(n) n.Start)
            Dim last As MidiNote = notes.Where(Function(n) n.Start = lastStart).OrderBy(Function(n) n.Key).First()
            Dim tonic As String = PitchName(last.Key, sf)
            Dim keyPart As String = Math.Abs(sf) & "," & If(sf < 0, "-", "+") & "," & tonic
            Dim keyIdx As Integer = -1
            For i As Integer = 0 To 27
                If KeySharps(i) = sf AndAlso KeyTonic(i) = last.Key Mod 12 Then keyIdx = i
            Next

            Dim num, den As Integer
            song.TimeSig(num, den)
            Dim mt As Integer = song.MeasureTicks()
            Dim measures As Integer = song.MeasureCount()

            Dim o As New Text.StringBuilder
            o.Append(keyPart & "," & measures & "," & song.Tempo() & "," & num & "/" & den & vbCrLf)
            o.Append(measures & vbCrLf)
            o.Append(song.Division & "," & mt & vbCrLf)
            o.Append(keyIdx & vbCrLf)
            o.Append(mode & vbCrLf)
            For m As Integer = 0 To measures - 1
                Dim a As Integer = m * mt, h As Integer = a + mt \ 2, b As Integer = a + mt
                Dim slots As New List(Of String)
                If mode = 0 Then
                    slots.Add(SlotText(notes, a, b, sf))
                Else
                    Dim s1 As String = SlotText(notes, a, h, sf), s2 As String = SlotText(notes, h, b, sf)
                    If mode = 1 AndAlso s1.Split(" "c)(0) = s2.Split(" "c)(0) Then
                        slots.Add(SlotText(notes, a, b, sf))
                    Else
                        slots.Add(s1) : slots.Add(s2)
                    End If
                End If
                o.Append(Format(m + 1, "000") & ":" & String.Join("|", slots) & vbCrLf)
            Next
            File.WriteAllText("Notes.aco", o.ToString(), Ansi)
            WriteMsg(MsgFile, CheckNo & vbCrLf)
            PostReply(hwnd, ReplyOk)
            Return 0
        Catch ex As Exception
            Return Fail(MsgFile, hwnd, "LoadMidi: " & ex.Message)
        End Try
    End Function

    ''' <summary>Pitch classes sounding in [a, b), most note time first, spelled for the signature.</summary>
    Function SlotText(ByVal notes As List(Of MidiNote), ByVal a As Integer, ByVal b As Integer, ByVal sf As Integer) As String
        Dim t As Double() = MidiNote.PitchTime(notes, a, b)
        Dim pcs As List(Of Integer) = Enumerable.Range(0, 12).Where(Function(p) t(p) > 0).OrderByDescending(Function(p) t(p)).ThenBy(Function(p) p).ToList()
        If pcs.Count = 0 Then Return "-"
        Return String.Join(" ", pcs.Select(Function(p) PitchName(p, sf)))
    End Function
End Module
