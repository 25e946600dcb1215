' Part of the helper stand-ins (stubs/): the program's 28 keys in its BngGm/BngKh order, shared by
' the helpers that read or write key indices (KeyFindr, MakeAco, Compose, GetMelo).
Public Module Keys
    ''' <summary>Key names as FrmMain's BngGm holds them (8 chars for KeysData.Aco).</summary>
    Public ReadOnly KeyNames As String() = {
        "C  Major", "A  Minor", "G  Major", "E  Minor", "D  Major", "B  Minor", "A  Major", "F# Minor",
        "E  Major", "C# Minor", "B  Major", "G# Minor", "F# Major", "D# Minor", "C# Major", "A# Minor",
        "F  Major", "D  Minor", "Bb Major", "G  Minor", "Eb Major", "C  Minor", "Ab Major", "F  Minor",
        "Db Major", "Bb Minor", "Gb Major", "Eb Minor"}

    Private ReadOnly SharpNames As String() = {"C", "C#", "D", "D#", "E", "F", "F#", "G", "G#", "A", "A#", "B"}
    Private ReadOnly FlatNames As String() = {"C", "Db", "D", "Eb", "E", "F", "Gb", "G", "Ab", "A", "Bb", "B"}

    ''' <summary>Sharps (positive) or flats (negative) of key index 0-27.</summary>
    Public Function KeySharps(ByVal idx As Integer) As Integer
        If idx < 16 Then Return idx \ 2
        Return -((idx - 16) \ 2 + 1)
    End Function

    Public Function KeyIsMinor(ByVal idx As Integer) As Boolean
        Return (idx Mod 2) = 1
    End Function

    ''' <summary>Pitch class (0 = C) of the tonic of key index 0-27.</summary>
    Public Function KeyTonic(ByVal idx As Integer) As Integer
        Dim major As Integer = ((KeySharps(idx) * 7) Mod 12 + 12) Mod 12
        If KeyIsMinor(idx) Then Return (major + 9) Mod 12
        Return major
    End Function

    ''' <summary>Key index of a signature and mode.</summary>
    Public Function KeyIndex(ByVal sharps As Integer, ByVal minor As Boolean) As Integer
        Dim i As Integer = If(sharps >= 0, sharps * 2, 16 + (-sharps - 1) * 2)
        Return i + If(minor, 1, 0)
    End Function

    ''' <summary>Name of a pitch class, spelled with sharps or flats as the signature has them.</summary>
    Public Function PitchName(ByVal pc As Integer, ByVal sharps As Integer) As String
        pc = ((pc Mod 12) + 12) Mod 12
        Return If(sharps < 0, FlatNames(pc), SharpNames(pc))
    End Function

    ''' <summary>Semitones of the seven degrees of the key's scale above its tonic (natural minor for
    ''' minor keys).</summary>
    Public Function ScaleSteps(ByVal idx As Integer) As Integer()
        Return If(KeyIsMinor(idx), New Integer() {0, 2, 3, 5, 7, 8, 10}, New Integer() {0, 2, 4, 5, 7, 9, 11})
    End Function

    ''' <summary>The seven pitch classes of the key's scale.</summary>
    Public Function ScaleOf(ByVal idx As Integer) As Integer()
        Return ScaleSteps(idx).Select(Function(s) (KeyTonic(idx) + s) Mod 12).ToArray()
    End Function
End Module
