' Part of the helper stand-ins (stubs/): the chord list Data.aco as FrmChord.DoCmdLoad reads it,
' shared by the helpers that write it (MakeAco) and read it (Compose). One 35-char record a
' measure, no line breaks: "MMM:d:CCCCC:m:CCCCC:i:s:comment---;" (MMM 0-based measure, d drum
' digit, two chords in 5-slot form, m mode byte, i instrument digit, s style switch 1-5 or 0,
' 10-char comment). Byte n (1-based over the whole file) is stored as (plain + code + 1 + 3n) mod 256.

''' <summary>One measure of the chord list.</summary>
Public Class AcoRecord
    Public Measure As Integer
    Public Drum As String = "0"
    Public Chord1 As String = "....."
    Public Mode As String = "0"
    Public Chord2 As String = "....."
    Public Inst As String = "0"
    Public Style As String = "0"
    Public Comment As String = Space(10)

    Public Function ToText() As String
        Return Format(Measure, "000") & ":" & Drum & ":" & Chord1 & ":" & Mode & ":" & Chord2 & ":" & Inst & ":" & Style & ":" &
            Left(Comment & Space(10), 10) & ";"
    End Function

    ''' <summary>The style switch 1-5, or 0 for none.</summary>
    Public ReadOnly Property StyleNo As Integer
        Get
            Dim v As Integer = CInt(Val(Style))
            Return If(v >= 1 AndAlso v <= 5, v, 0)
        End Get
    End Property
End Class

Public Module ChordList
    Private Const Letters As String = "C.D.EF.G.A.B"

    Public Function Encode(ByVal text As String, ByVal code As Integer) As Byte()
        Dim b As Byte() = Ansi.GetBytes(text)
        For n As Integer = 1 To b.Length
            b(n - 1) = CByte((b(n - 1) + code + 1 + 3 * n) Mod 256)
        Next
        Return b
    End Function

    Public Function Decode(ByVal b As Byte(), ByVal code As Integer) As String
        Dim p(b.Length - 1) As Byte
        For n As Integer = 1 To b.Length
            p(n - 1) = CByte(((b(n - 1) - code - 1 - 3 * n) Mod 256 + 256) Mod 256)
        Next
        Return Ansi.GetString(p)
    End Function

    ''' <summary>The records of a decoded chord list; an error names the first bad record.</summary>
    Public Function Parse(ByVal text As String) As List(Of AcoRecord)
        Dim res As New List(Of AcoRecord)
        Dim p As Integer = 0
        While p < text.Length
            Dim q As Integer = text.IndexOf(";"c, p)
            If q < 0 OrElse q - p + 1 <> 35 Then Throw New InvalidDataException("Bad chord record " & (res.Count + 1) & " in Data.aco (wrong code or length).")
            Dim s As String = text.Substring(p, 35)
            If Not IsNumeric(s.Substring(0, 3)) OrElse s(3) <> ":"c OrElse s(5) <> ":"c OrElse s(11) <> ":"c Then
                Throw New InvalidDataException("Bad chord record " & (res.Count + 1) & " in Data.aco.")
            End If
            res.Add(New AcoRecord With {.Measure = CInt(s.Substring(0, 3)), .Drum = s.Substring(4, 1), .Chord1 = s.Substring(6, 5),
                    .Mode = s.Substring(12, 1), .Chord2 = s.Substring(14, 5), .Inst = s.Substring(20, 1), .Style = s.Substring(22, 1),
                    .Comment = s.Substring(24, 10)})
            p = q + 1
        End While
        Return res
    End Function

    ''' <summary>
    ''' A chord in 5-slot form: root letter, b/#, m/M/s, 6/7/9, o/+/- ("." = empty slot), the root
    ''' spelled with sharps or flats as the key signature has them. quality: "" major, "m" minor,
    ''' "o" diminished, "7" dominant seventh.
    ''' </summary>
    Public Function ChordForm(ByVal rootPc As Integer, ByVal sharps As Integer, ByVal quality As String) As String
        Dim name As String = PitchName(rootPc, sharps)
        Dim f As String = name.Substring(0, 1) & If(name.Length > 1, name.Substring(1, 1), ".")
        Select Case quality
            Case "m" : Return f & "m.."
            Case "o" : Return f & "..o"
            Case "7" : Return f & ".7."
            Case Else : Return f & "..."
        End Select
    End Function

    ''' <summary>
    ''' Pitch classes of a chord written in 5-slot (or plain) form, root first; Nothing when the
    ''' chord is empty or has no valid root.
    ''' </summary>
    Public Function ChordTones(ByVal form As String) As Integer()
        form = form.Trim().Replace(".", "")
        If form = "" Then Return Nothing
        Dim root As Integer = Letters.IndexOf(Char.ToUpper(form(0)))
        If root < 0 OrElse form(0) = "."c Then Return Nothing
        Dim rest As String = form.Substring(1)
        If rest.StartsWith("#") Then root += 1
        If rest.StartsWith("b") Then root += 11
        Dim third As Integer = 4, fifth As Integer = 7
        If rest.Contains("m") Then third = 3
        If rest.Contains("s") Then third = 5
        If rest.Contains("o") Then third = 3 : fifth = 6
        If rest.Contains("-") Then fifth = 6
        If rest.Contains("+") Then fifth = 8
        Dim iv As New List(Of Integer) From {0, third, fifth}
        Dim seventh As Integer = If(rest.Contains("M"), 11, If(rest.Contains("o"), 9, 10))
        If rest.Contains("6") Then iv.Add(9)
        If rest.Contains("7") Then iv.Add(seventh)
        If rest.Contains("9") Then iv.Add(seventh) : iv.Add(14)
        Return iv.Select(Function(i) (root + i) Mod 12).ToArray()
    End Function

    ''' <summary>Sixteenth-note steps in a measure of num/den.</summary>
    Public Function MeasureSteps(ByVal num As Integer, ByVal den As Integer) As Integer
        Return Math.Max(1, 16 * num \ den)
    End Function

    ''' <summary>
    ''' Step where the second chord of a measure starts, as the program's HalfLen: after the first
    ''' half of the beats, rounded up (4/4: 8, 3/4: 8, 2/4: 4, 6/8: 6).
    ''' </summary>
    Public Function HalfSteps(ByVal num As Integer, ByVal den As Integer) As Integer
        Return Math.Max(1, ((num + 1) \ 2) * Math.Max(1, 16 \ den))
    End Function
End Module
