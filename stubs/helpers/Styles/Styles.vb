' Stand-in for Styles.exe, the style installer: "Styles.exe /Y" writes the style files NNNNNN.sty
' into the current folder, then StReadMe.txt (the launcher's Read Me window waits for it).
' A style file starts with the header line FrmMain.GetStrStyle checks ("MTRK," ... a colon at
' byte 41 or later, then the time signature and the name, CRLF within 120 bytes); the rest is
' this stand-in's plain text, read by Compose.exe:
'   PartN=program,volume   parts 0-4 (bass, pad, arpeggio, comp, drums); program 1-128 = GM
'                          program + 1 (part 4: the drum kit), volume 0-127
'   Bass=...               one char a sixteenth: R root, T third, F fifth, O octave, . rest
'   Comp=...               sixteenths where part 3 strikes the chord (x)
'   DrumNN=...             drum key NN: X accent, x normal, o soft, . rest
Module Styles
    ''' <summary>Time, name, five program,volume pairs, bass, comp, then drum key/pattern pairs.</summary>
    Private ReadOnly Table As String()() = {
        New String() {"4/4", "Pop Beat", "34,100", "90,70", "26,80", "5,75", "1,100", "R.......F...R...", "....x.......x...",
                      "36", "X.......x.x.....", "38", "....X.......X...", "42", "x.x.x.x.x.x.x.x."},
        New String() {"4/4", "Slow Rock", "35,100", "49,70", "28,80", "31,70", "17,105", "R...R...R...F...", "x...x...x...x...",
                      "36", "X......x..X.....", "38", "....X.......X...", "46", "x.x.x.x.x.x.x.x."},
        New String() {"4/4", "Swing Jazz", "33,95", "17,60", "27,75", "1,80", "33,90", "R...T...F...O...", "x.....x...x.....",
                      "51", "x...x..xx...x..x", "44", "....x.......x...", "36", "o..............."},
        New String() {"4/4", "Bossa Nova", "33,95", "92,60", "25,85", "12,70", "1,85", "R..F..R.R..F..R.", "x..x..x...x..x..",
                      "37", "x..x..x...x..x..", "36", "x..xx..xx..xx..x", "42", "oooooooooooooooo"},
        New String() {"3/4", "Vienna Waltz", "33,95", "49,75", "47,80", "1,75", "41,85", "R...........", "....x...x...",
                      "36", "X...........", "38", "....o...o...", "42", "x...x...x..."},
        New String() {"3/4", "Country Waltz", "33,100", "22,70", "26,85", "41,75", "1,95", "R.......F...", "....x.x.x.x.",
                      "36", "X.......x...", "38", "....x...x...", "42", "x.x.x.x.x.x."},
        New String() {"2/4", "Polka", "59,100", "22,75", "57,70", "1,80", "1,100", "R...F...", "..x...x.",
                      "36", "X...X...", "38", "..x...x.", "42", "x.x.x.x."},
        New String() {"2/4", "March", "59,100", "62,70", "74,70", "61,75", "49,100", "R...F...", "x...x...",
                      "36", "X...X...", "38", "x.x.xxx.", "49", "X......."},
        New String() {"6/8", "Ballad", "33,90", "90,65", "25,85", "1,70", "9,85", "R.....F.....", "..x.x...x.x.",
                      "36", "X.....x.....", "38", "......X.....", "42", "x.x.x.x.x.x."},
        New String() {"6/8", "Irish Jig", "33,100", "22,75", "76,75", "111,80", "1,95", "R...F.R...F.", "..x.x...x.x.",
                      "36", "X.....X.....", "38", "..x.x...x.x.", "42", "x.x.x.x.x.x."}}

    Function Main(ByVal args As String()) As Integer
        If args.Length <> 1 OrElse args(0).ToUpperInvariant() <> "/Y" Then
            Console.WriteLine("Usage: Styles.exe /Y   (installs the style files into the current folder)")
            Return 1
        End If
        Try
            Dim readMe As New Text.StringBuilder
            readMe.Append("Styles installed by Styles.exe (stand-in): " & Table.Length & " style files." & vbCrLf & vbCrLf)
            For i As Integer = 0 To Table.Length - 1
                Dim t As String() = Table(i)
                Dim name As String = Format(i + 1, "000000") & ".sty"
                Dim sb As New Text.StringBuilder
                sb.Append("MTRK," & Format(i + 1, "0000") & ",0000,0000,0000,0000,0000,Style:" & t(0) & " " & t(1) & vbCrLf)
                sb.Append("; Stand-in style: parts 0-4 = program (GM + 1; part 4 the drum kit),volume" & vbCrLf)
                For p As Integer = 0 To 4
                    sb.Append("Part" & p & "=" & t(2 + p) & vbCrLf)
                Next
                sb.Append("Bass=" & t(7) & vbCrLf)
                sb.Append("Comp=" & t(8) & vbCrLf)
                For d As Integer = 9 To t.Length - 2 Step 2
                    sb.Append("Drum" & t(d) & "=" & t(d + 1) & vbCrLf)
                Next
                File.WriteAllText(name, sb.ToString(), Ansi)
                readMe.Append(name & "  " & t(0) & " " & t(1) & vbCrLf)
            Next
            File.WriteAllText("StReadMe.txt", readMe.ToString(), Ansi)
            Return 0
        Catch ex As Exception
            Console.WriteLine("Styles.exe: " & ex.Message)
            Return 1
        End Try
    End Function
End Module
