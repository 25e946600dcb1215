' Startup and a few control handlers for the main form. The Load handler runs these steps in
' order: refuse a second running copy, take the serial number from the last two bytes of the
' executable, load the style files, fill the lookup tables for keys, instruments and drum kits,
' check registration, and restore saved echo and volume settings from the registry. Each fatal
' check calls End, which stops the whole application and not just the form. Load clears
' MainDangInit when it finishes, and handlers such as LstHa's use that flag to ignore events
' raised while the form is still being filled. The remaining handlers save the chosen echo
' program, keep the LstHa selection in view and start playback from a chosen measure.
Option Strict Off
Option Explicit On

Imports AxMSFlexGridLib
Imports System.Console
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.ComponentModel

Partial Friend Class FrmMain
	Inherits System.Windows.Forms.Form
	
    Private Sub FrmMain_Load(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim EchoV1 As String
        Dim EchoV2 As String
        Dim AccVol As Short
        Dim CanGatEcho_01 As Short
        Dim CanGatEcho_12 As Short
        Dim S1 As String
        Dim S2 As String
        Dim sSIdx As String
        Dim iPgr As Short
        Dim StyFName As String
        Dim iK As Short
        Dim sAccV As String
        Dim PassStr, s3 As String
        Dim slen As Integer

        ' GetProcessesByName returns every process with this executable's name, including this
        ' one, so an upper bound above 0 means at least two copies are running and the new one
        ' quits.
        If UBound(Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)) > 0 Then
            'Process already running
            End
        End If

        LoadName = ""
        UserStyleLoad = ""
        _CanGatOut_1.Enabled = False

        BngBColor(0) = P1OffColor
        BngBColor(1) = RGB(89, 0, 45)
        BngBColor(2) = RGB(74, 34, 40)
        BngBColor(3) = RGB(39, 49, 30)
        BngBColor(4) = RGB(224, 224, 224)

        ' The About form's caption is saved here and put back near the end of Load, so the form
        ' shows a loading message while the slow file scan below runs.
        Dim tStr As String = FrmAbout.DefInstance.Text
        FrmAbout.DefInstance.Text = "Loading, Please wait ..."
        FrmAbout.DefInstance.Show()
        FrmAbout.DefInstance.Refresh()

        ' CurDir$("C"c) gives the current directory on drive C, and the executable is expected to
        ' sit in that folder.
        MyDataPath = CurDir$("C"c)

        Dim AppNm As String = MyDataPath + "\MUmain.exe"
        ' File number 1 is opened, read and closed right away, so it is free again for later code.
        FileOpen(1, AppNm, OpenMode.Binary, OpenAccess.Read)

        slen = LOF(1)
        Dim bHi As Byte
        Dim bLo As Byte
        ' In Binary mode FileGet positions are 1-based byte offsets, so slen - 1 and slen read the
        ' last two bytes of the file.
        FileGet(1, bHi, slen - 1)
        FileGet(1, bLo, slen - 0)
        FileClose(1)

        ' Not binds more loosely than =, so both bytes must be nonzero. For example, a high byte
        ' of 3 and a low byte of 232 give 3*256+232 = 1000, which formats as "001000".
        If Not bHi = 0 And Not bLo = 0 Then
            SerialValue = CInt(bHi)
            SerialValue = SerialValue * 256 + bLo
            ThisSNo = Format$(SerialValue, "000000")
        Else
            End
        End If

        ' This takes the first five serial digits. With ThisSNo = "001000" it builds "0" + "00100"
        ' + ".sti" = "000100.sti".
        KqName2 = "0" + Strings.Left(ThisSNo, 5) + ".sti"

        ' This turns off any active error handler, so a runtime error in the code below is raised
        ' instead of being caught here.
        On Error GoTo 0
        FixSysFontOk = -1

        'STYLE_DATAs----------------------------------------------

        Dim tstLn As Integer
        Dim tststr As String
        Dim Dty As String

        tstLn = 80
        tststr = Space$(tstLn)
        ' Dir with a pattern starts a new enumeration of the current directory, and each call to
        ' Dir() with no arguments returns the next match, or "" when none are left.
        Dty = Dir("??????.sty", FileAttribute.Normal)
        If Dty = "" Then
            MsgBox("Style data files xxxxxx.sty not found in " + MyDataPath + "\," + ". Cannot continue.", MsgBoxStyle.Critical)
            End
        End If
        Dim iStys As Short
        Dim nmUserStyles As Short
        iStys = 0
        UserSwSty = 0
        ' The first pass only counts the matching files, so that the cap below can be applied
        ' before any file is loaded.
        While Dty <> ""
            iStys = iStys + 1
            Dty = Dir()
        End While

        ' Only the number of styles to load is capped here. The second pass still walks the same
        ' Dir enumeration, but it stops once that many styles have been accepted.
        If iStys > SoStyMaxToLoad Then
            MsgBox("This copy can load maximum " + Str(SoStyMaxToLoad) + " styles, others styles will be ignored.", MsgBoxStyle.Information)
            nmUserStyles = SoStyMaxToLoad
        Else
            nmUserStyles = iStys
        End If

        Dim StyLoad As Short
        iPgr = 0
        StyLoad = 0
        StyFName = Dir("??????.sty", FileAttribute.Normal)

        ' StyLoad counts only styles that were accepted, so invalid files do not use up the quota
        ' set by nmUserStyles.
        While StyFName <> "" And (StyLoad < nmUserStyles)
            slen = FileLen(StyFName)
            ' Files of 5 bytes or fewer are skipped without being parsed. Files that GetStrStyle
            ' rejects also leave no gap, because iPgr only moves forward after a success.
            If slen > 5 Then
                SoStysLoaded = iPgr
                If GetStrStyle(StyFName, tststr) Then
                    BngSty(SoStysLoaded) = tststr
                    BngStyF(SoStysLoaded) = StyFName

                    FrmSections.DefInstance.LstStyIdx.Items.Add(BngSty(SoStysLoaded))

                    ' BngSty, BngStyF and the LstStyIdx list item all share index SoStysLoaded, so
                    ' the list index, the style name and the file name stay in step.
                    iPgr = SoStysLoaded + 1
                    StyLoad = iPgr
                End If
            End If

            ' This also fires while StyLoad is still 0, so every file skipped before the first
            ' valid one yields to the message loop. After that it yields once per 50 loaded
            ' styles.
            If StyLoad Mod 50 = 0 Then
                Application.DoEvents()
            End If

            StyFName = Dir()
        End While
        ' After the loop, SoStysLoaded is set to the count of loaded styles rather than the last
        ' index. If no style loaded, the program has nothing to work with and ends.
        SoStysLoaded = iPgr
        If SoStysLoaded = 0 Then
            MsgBox("Cannot find any Valid Style Data, program will stop.", MsgBoxStyle.Critical)
            End
        End If

        'end of Style Data ------------------------------------

        'FILL AND FILL AND FILL -------------------------------------------

        If LicenOk Or ServerOk Or YearOk Then
            End
        End If

        On Error GoTo 0

        ' The name is built one character at a time by appending to an empty string.
        KqName = ""
        KqName = KqName + "2"
        KqName = KqName + "5"
        KqName = KqName + "0"
        KqName = KqName + "6"
        KqName = KqName + "5"
        KqName = KqName + "3"
        KqName = KqName + "K"
        KqName = KqName + "q"
        KqName = KqName + "."
        KqName = KqName + "T"
        KqName = KqName + "m"
        KqName = KqName + "p"

        Ok1 = 0
        Ok2 = 0

        BngAccMode(0) = "NotUsed"
        BngAccMode(1) = "Simple"
        BngAccMode(2) = "Normal"
        BngAccMode(3) = "Complex"
        BngAccMode(4) = "Mixing"

        AccMode = 4
        ' MyAppStr is the application name passed to every GetSetting below, so changing this text
        ' or its number makes the program look under a different registry key and lose the saved
        ' settings.
        MyAppStr = "MuX6V10Light " + Format$(3438, "0000")

        GetLcPcNameR()

        ' BngLoadMode is a separate table from BngAccMode above, and its order differs: index 2 is
        ' "Complex" here, while "Complex" is index 3 in BngAccMode. LblMode shows
        ' BngLoadMode(LoadModeIdx).
        BngLoadMode(0) = "Simple"
        BngLoadMode(1) = "Mixing"
        BngLoadMode(2) = "Complex"
        LoadModeIdx = 2

        'SET mission

        LblMode.Text = BngLoadMode(LoadModeIdx)
        '-----------------------------------------------------------
        BngGm(0) = "C  Major"
        BngGm(1) = "A  Minor"
        BngGm(2) = "G  Major"
        BngGm(3) = "E  Minor"
        BngGm(4) = "D  Major"
        BngGm(5) = "B  Minor"
        BngGm(6) = "A  Major"
        BngGm(7) = "F# Minor"
        BngGm(8) = "E  Major"
        BngGm(9) = "C# Minor"
        BngGm(10) = "B  Major"
        BngGm(11) = "G# Minor"
        BngGm(12) = "F# Major"
        BngGm(13) = "D# Minor"
        BngGm(14) = "C# Major"
        BngGm(15) = "A# Minor"
        BngGm(16) = "F  Major"
        BngGm(17) = "D  Minor"
        BngGm(18) = "Bb Major"
        BngGm(19) = "G  Minor"
        BngGm(20) = "Eb Major"
        BngGm(21) = "C  Minor"
        BngGm(22) = "Ab Major"
        BngGm(23) = "F  Minor"
        BngGm(24) = "Db Major"
        BngGm(25) = "Bb Minor"
        BngGm(26) = "Gb Major"
        BngGm(27) = "Eb Minor"

        ' BngKh lines up index by index with BngGm. Each entry is "count of accidentals, sharp or
        ' flat sign, tonic". For example, index 18 is "Bb Major" in BngGm and "2,-,Bb" here, which
        ' means two flats. Indices 0 to 15 are the sharp keys and 16 to 27 the flat keys, each
        ' major key followed by its relative minor.
        BngKh(0) = "0,+,C"
        BngKh(1) = "0,+,A"
        BngKh(2) = "1,+,G"
        BngKh(3) = "1,+,E"
        BngKh(4) = "2,+,D"
        BngKh(5) = "2,+,B"
        BngKh(6) = "3,+,A"
        BngKh(7) = "3,+,F#"
        BngKh(8) = "4,+,E"
        BngKh(9) = "4,+,C#"
        BngKh(10) = "5,+,B"
        BngKh(11) = "5,+,G#"
        BngKh(12) = "6,+,F#"
        BngKh(13) = "6,+,D#"
        BngKh(14) = "7,+,C#"
        BngKh(15) = "7,+,A#"
        BngKh(16) = "1,-,F"
        BngKh(17) = "1,-,D"
        BngKh(18) = "2,-,Bb"
        BngKh(19) = "2,-,G"
        BngKh(20) = "3,-,Eb"
        BngKh(21) = "3,-,C"
        BngKh(22) = "4,-,Ab"
        BngKh(23) = "4,-,F"
        BngKh(24) = "5,-,Db"
        BngKh(25) = "5,-,Bb"
        BngKh(26) = "6,-,Gb"
        BngKh(27) = "6,-,Eb"

        ' Bang ten Insts
        BngInst(0) = "Use default instrument"
        ' Entries 1 to 128 are the General MIDI program names, with the program number as a
        ' three-digit prefix. Entry 0 stands for no explicit program.
        BngInst(1) = "001: Piano Acoustic Grand"
        BngInst(2) = "002: Piano Acoustic Bright"
        BngInst(3) = "003: Piano Electric Grand"
        BngInst(4) = "004: Piano Honky-tonk"
        BngInst(5) = "005: Piano Electric 1"
        BngInst(6) = "006: Piano Electric 2"
        BngInst(7) = "007: Harpsichord"
        BngInst(8) = "008: Clavinet"
        BngInst(9) = "009: Celesta"
        BngInst(10) = "010: Glockenspiel"
        BngInst(11) = "011: Music Box"
        BngInst(12) = "012: Vibraphone"
        BngInst(13) = "013: Marimba"
        BngInst(14) = "014: Xylophone"
        BngInst(15) = "015: Tubular Bells"
        BngInst(16) = "016: Dulcimer"
        BngInst(17) = "017: Organ Drawbar"
        BngInst(18) = "018: Organ Percussive"
        BngInst(19) = "019: Organ Rock"
        BngInst(20) = "020: Organ Church"
        BngInst(21) = "021: Organ Reed"
        BngInst(22) = "022: Accordion"
        BngInst(23) = "023: Harmonica"
        BngInst(24) = "024: Accordion Tango"
        BngInst(25) = "025: Guitar Acoustic (nylon)"
        BngInst(26) = "026: Guitar Acoustic (steel)"
        BngInst(27) = "027: Guitar Electric (jazz)"
        BngInst(28) = "028: Guitar Electric (clean)"
        BngInst(29) = "029: Guitar Electric (muted)"
        BngInst(30) = "030: Guitar Overdrive"
        BngInst(31) = "031: Guitar Distortion"
        BngInst(32) = "032: Guitar Harmonics"
        BngInst(33) = "033: Bass Acoustic"
        BngInst(34) = "034: Bass Electric (finger)"
        BngInst(35) = "035: Bass Electric (pick)"
        BngInst(36) = "036: Bass Fretless"
        BngInst(37) = "037: Bass Slap 1"
        BngInst(38) = "038: Bass Slap 2"
        BngInst(39) = "039: Bass Synth 1"
        BngInst(40) = "040: Bass Synth 2"
        BngInst(41) = "041: Violin"
        BngInst(42) = "042: Viola"
        BngInst(43) = "043: Cello"
        BngInst(44) = "044: Contrabass"
        BngInst(45) = "045: Strings Tremolo"
        BngInst(46) = "046: Strings Pizzicato"
        BngInst(47) = "047: Harp Orchestral"
        BngInst(48) = "048: Timpani"
        BngInst(49) = "049: Strings Ensemble 1"
        BngInst(50) = "050: Strings Ensemble 2"
        BngInst(51) = "051: Strings Synth 1"
        BngInst(52) = "052: Strings Synth 2"
        BngInst(53) = "053: Choir Aahs"
        BngInst(54) = "054: Voice Oohs"
        BngInst(55) = "055: Voice Synth"
        BngInst(56) = "056: Orchestra Hit"
        BngInst(57) = "057: Trumpet"
        BngInst(58) = "058: Trombone"
        BngInst(59) = "059: Tuba"
        BngInst(60) = "060: Trumpet Muted"
        BngInst(61) = "061: French Horn"
        BngInst(62) = "062: Brass Section"
        BngInst(63) = "063: Brass Synth 1"
        BngInst(64) = "064: Brass Synth 2"
        BngInst(65) = "065: Sax Soprano"
        BngInst(66) = "066: Sax Alto"
        BngInst(67) = "067: Sax Tenor"
        BngInst(68) = "068: Sax Baritone"
        BngInst(69) = "069: Obeo"
        BngInst(70) = "070: English Horn"
        BngInst(71) = "071: Bassoon"
        BngInst(72) = "072: Clarinet"
        BngInst(73) = "073: Piccolo"
        BngInst(74) = "074: Flute"
        BngInst(75) = "075: Recorder"
        BngInst(76) = "076: Pan Flute"
        BngInst(77) = "077: Bottle Blown"
        BngInst(78) = "078: Shakuhachi"
        BngInst(79) = "079: Whistle"
        BngInst(80) = "080: Ocarina"
        BngInst(81) = "081: Lead 1 (square)"
        BngInst(82) = "082: Lead 2 (sawtooth)"
        BngInst(83) = "083: Lead 3 (calliope)"
        BngInst(84) = "084: Lead 4 (chiff)"
        BngInst(85) = "085: Lead 5 (charang)"
        BngInst(86) = "086: Lead 6 (voice)"
        BngInst(87) = "087: Lead 7 (fifths)"
        BngInst(88) = "088: Lead 8 (bass + lead)"
        BngInst(89) = "089: Pad 1 (new Age)"
        BngInst(90) = "090: Pad 2 (warm)"
        BngInst(91) = "091: Pad 3 (polysynth)"
        BngInst(92) = "092: Pad 4 (choir)"
        BngInst(93) = "093: Pad 5 (bowed)"
        BngInst(94) = "094: Pad 6 (Metallic)"
        BngInst(95) = "095: Pad 7 (Halo)"
        BngInst(96) = "096: Pad 8 (Sweep)"
        BngInst(97) = "097: FX 1 (Rain)"
        BngInst(98) = "098: FX 2 (Soundtrack)"
        BngInst(99) = "099: FX 3 (Crystal)"
        BngInst(100) = "100: FX 4 (Atmosphere)"
        BngInst(101) = "101: FX 5 (Brightness)"
        BngInst(102) = "102: FX 6 (Goblins)"
        BngInst(103) = "103: FX 7 (Echoes)"
        BngInst(104) = "104: FX 8 (Sci-Fi)"
        BngInst(105) = "105: Sitar"
        BngInst(106) = "106: Banjo"
        BngInst(107) = "107: Shamisen"
        BngInst(108) = "108: Koto"
        BngInst(109) = "109: Kalimba"
        BngInst(110) = "110: Bag pipe"
        BngInst(111) = "111: Fiddle"
        BngInst(112) = "112: Shanai"
        BngInst(113) = "113: Tinkle Bell"
        BngInst(114) = "114: Agogo"
        BngInst(115) = "115: Steel Drums"
        BngInst(116) = "116: Woodblock"
        BngInst(117) = "117: Taiko Drum"
        BngInst(118) = "118: Melodic Tom"
        BngInst(119) = "119: Synth Drum"
        BngInst(120) = "120: Reverse Cymbal"
        BngInst(121) = "121: Guitar Fret Noise"
        BngInst(122) = "122: Breath Noise"
        BngInst(123) = "123: Seashore"
        BngInst(124) = "124: Bird Tweet"
        BngInst(125) = "125: Telephone Ring"
        BngInst(126) = "126: Helicopter Noise"
        BngInst(127) = "127: Applause Noise"
        BngInst(128) = "128: Gunshot Noise"


        ' Only entries 1 to 128 go into the list, so a list index is always the program number
        ' minus 1. The settings code and LstEcho_KeyPress rely on that offset.
        LstEcho.Items.Clear()
        For iK = 1 To 128
            LstEcho.Items.Add(BngInst(iK))
        Next iK

        'END Of SET INST

        For iK = 0 To 128
            ' Entry 0 gets no number prefix. Every other entry gets "nnn: " below. Unnamed
            ' programs read like "005: Program No 005", and named kits read like "009: Room Kit".
            If iK = 0 Then
                S2 = "Use Default Program"
            Else
                S2 = "Program No " + Format$(iK, "000")

                If iK = 1 Then
                    S2 = "Standard Kit 1"
                End If

                If iK = 2 Then
                    S2 = "Standard Kit 2"
                End If

                If iK = 9 Then
                    S2 = "Room Kit"
                End If

                If iK = 17 Then
                    S2 = "Rock Kit"
                End If

                If iK = 25 Then
                    S2 = "Electronic Kit"
                End If

                If iK = 26 Then
                    S2 = "Analog Kit"
                End If

                If iK = 33 Then
                    S2 = "Jazz Kit"
                End If

                If iK = 41 Then
                    S2 = "Brush Kit"
                End If

                If iK = 49 Then
                    S2 = "Classic Kit"
                End If

                If iK = 17 Then
                    S2 = "Rock Kit"
                End If

                S2 = Format$(iK, "000: ") + S2
            End If
            BngDrum(iK) = S2
        Next iK

        'END Of SET drum

        ColorTab(0) = RGB(144 + 32, 0, 0)
        ColorTab(1) = RGB(240, 0, 0)
        ColorTab(2) = RGB(224, 176, 0)
        ColorTab(3) = RGB(240, 192, 0)
        ColorTab(4) = RGB(240, 192, 0)
        ColorTab(5) = RGB(240, 240, 0)
        ColorTab(6) = RGB(0, 176, 0)
        ColorTab(7) = RGB(0, 240, 0)
        ColorTab(8) = RGB(0, 176, 176)
        ColorTab(9) = RGB(0, 240, 240)
        ColorTab(10) = RGB(0, 240, 240)
        ColorTab(11) = RGB(0, 0, 240)
        ColorTab(12) = RGB(176, 0, 176)
        ColorTab(13) = RGB(240, 0, 240)

        'Init test array

        TestNote(0) = 60
        ' TestNote entries 0 to 7 hold MIDI note numbers for a C major scale, from middle C (60)
        ' up to the next C (72).
        TestNote(1) = 62
        TestNote(2) = 64
        TestNote(3) = 65
        TestNote(4) = 67
        TestNote(5) = 69
        TestNote(6) = 71
        TestNote(7) = 72


        'end Init test array


        LedOnColor(0) = RGB(255, 255, 0)
        LedOnColor(1) = RGB(0, 255, 0)
        LedOnColor(2) = RGB(0, 255, 0)
        LedOnColor(3) = RGB(0, 255, 0)
        LedOnColor(4) = RGB(0, 255, 0)
        LedOnColor(5) = RGB(0, 255, 0)

        GlKqVal = 0
        GlKqStr = "0"
        GlPassStr = "0"
        OldLedIdx = 1

        ' LicenOk starts out false here, and only the registration branch below can set it to
        ' true.
        LicenOk = ReturnFalse(0)

        TimerCr1.Enabled = True


        ' NeedToRegister is forced to True, so the outer branch is always taken. The inner test
        ' can still fail if ConvertStr changes NeedToRegister.
        NeedToRegister = True


        If NeedToRegister Then
            S1 = GetSetting(MyAppStr, "RegPcStr", "StrPc", "0")
            ' ConvertStr receives S1, the string read from the registry, and the result is then
            ' compared byte for byte with the stored serial string.
            DefInstance.ConvertStr(S1, 0)
            If NeedToRegister Then 'Read KQVAL from reg
                s3 = GetSetting(MyAppStr, "RegStrSerial", "StrSerial", "0123456789")
                ' vbBinaryCompare makes the match case-sensitive and exact.
                If StrComp(S1, s3, vbBinaryCompare) = 0 Then 'Reg data ok, LicenOk := True
                    LicenOk = ReturnTrue()
                Else
                    GlPassStr = GetSetting(MyAppStr, "RegPassStr", "StrPassStr", "0")

                    ' A stored pass string of "0" is the GetSetting default, meaning none was ever
                    ' saved, so registration fails without calling TestGlPassStr.
                    If GlPassStr <> "0" Then
                        TestGlPassStr(s3)
                    Else
                        LicenOk = ReturnFalse(0)
                    End If
                End If
            Else
                LicenOk = ReturnFalse(0)
            End If
        Else
            LicenOk = ReturnFalse(0)

        End If

        ' Each setting has a default that is used when the registry value is missing. The echo
        ' programs are three-digit program numbers, and the defaults "050" and "090" map to list
        ' indices 49 and 89.
        EchoV1 = GetSetting(MyAppStr, "RegPcStr", "Echo1", "050")
        EchoV2 = GetSetting(MyAppStr, "RegPcStr", "Echo2", "090")
        S1 = GetSetting(MyAppStr, "RegPcStr", "EchV1", "6")
        S2 = GetSetting(MyAppStr, "RegPcStr", "EchV2", "5")

        sAccV = GetSetting(MyAppStr, "RegPcStr", "sAccV", "080")
        sSIdx = GetSetting(MyAppStr, "RegPcStr", "sSIdx", "0")

        'Init LstEcho and LblEcho them
        LstEcho.SelectedIndex = Val(EchoV1) - 1
        LblEcho(0) = EchoV1
        _LblEcho_0.Text = EchoV1

        ' This assignment replaces the selection made from EchoV1 just above, so after loading,
        ' the list shows EchoV2's program. Both labels still show their own values.
        LstEcho.SelectedIndex = Val(EchoV2) - 1
        LblEcho(1) = EchoV2
        _LblEcho_1.Text = EchoV2

        CanGatEcho_01 = Val(S1)
        LblBackLevel(0) = S1
        ' The slider is set inverted. A stored level of "6" (the default) puts the control at 9 -
        ' 6 = 3.
        _CanGatEcho_0.Value = 9 - CanGatEcho_01

        CanGatEcho_12 = Val(S2)
        LblBackLevel(1) = S2
        _CanGatEcho_1.Value = 9 - CanGatEcho_12

        AccVol = Val(sAccV)

        ' All five GlAccVol entries start with the same saved volume. The default "080" gives 80.
        GlAccVol(0) = AccVol
        GlAccVol(1) = AccVol
        GlAccVol(2) = AccVol
        GlAccVol(3) = AccVol
        GlAccVol(4) = AccVol

        nSectLenIdx = Val(sSIdx)

        ' Rows 0 to 4 of the 5-column tables start out the same, except that column 4 of InstDefM
        ' and InstM is 1 only in row 0.
        For iK = 0 To 4
            ChVal(iK, 0) = 1
            ChVal(iK, 1) = 2
            ChVal(iK, 2) = 3
            ChVal(iK, 3) = 4
            ChVal(iK, 4) = 9

            InstDefM(iK, 0) = 0
            InstDefM(iK, 1) = 0
            InstDefM(iK, 2) = 0
            InstDefM(iK, 3) = 0
            If iK = 0 Then
                InstDefM(iK, 4) = 1
            Else
                InstDefM(iK, 4) = 0
            End If

            InstDefS(iK, 0) = 0
            InstDefS(iK, 1) = 0
            InstDefS(iK, 2) = 0
            InstDefS(iK, 3) = 0
            InstDefS(iK, 4) = 0

            InstM(iK, 0) = 0
            InstM(iK, 1) = 0
            InstM(iK, 2) = 0
            InstM(iK, 3) = 0
            If iK = 0 Then
                InstM(iK, 4) = 1
            Else
                InstM(iK, 4) = 0
            End If
        Next iK

        ' This needs the styles loaded above to be in place. SetStyIdxFStyIdx then returns the
        ' text of the style that every section starts with.
        MakeStyList()

        PassStr = SetStyIdxFStyIdx()

        Sect1StySele = PassStr
        Sect2StySele = PassStr
        Sect3StySele = PassStr
        Sect4StySele = PassStr
        Sect5StySele = PassStr
        ' Mid(PassStr, 5) drops the first four characters of the style text, and the label shows
        ' only the rest.
        _LblStyle_0.Text = Mid(PassStr, 5)
        _LblStyle_1.Text = Mid(PassStr, 5)
        _LblStyle_2.Text = Mid(PassStr, 5)
        _LblStyle_3.Text = Mid(PassStr, 5)
        _LblStyle_4.Text = Mid(PassStr, 5)

        FrmAbout.DefInstance.Text = tStr

        ' Once this flag is cleared, the list handlers that check MainDangInit start responding to
        ' user changes.
        MainDangInit = False
    End Sub
    Private Sub FrmMain_Closing(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim Cancel As Boolean = eventArgs.Cancel
        ' Temp files are removed first because End stops the application at once and runs no
        ' further code.
        XoaTempFiles()
        End
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub LstEcho_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LstEcho.DoubleClick
        ' A double-click is passed on as an Enter key press, so both actions take the same path.
        LstEcho_KeyPress(LstEcho, New System.Windows.Forms.KeyPressEventArgs(Chr(13)))
    End Sub
    Private Sub LstEcho_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles LstEcho.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        Dim k7, k8 As Short

        k7 = KeyAscii
        If k7 = 13 Then 'enter
            k8 = LstEcho.SelectedIndex
            ' With no selection, index 52 is used, which stores "053", the Choir Aahs entry.
            If k8 < 0 Then
                k8 = 52
            End If

            ' The list's Tag chooses which of the two echo slots gets the value. A Tag of "1"
            ' writes slot 0; any other Tag writes slot 1. The stored text is the list index plus 1
            ' as three digits, so index 49 becomes "050".
            If LstEcho.Tag = "1" Then
                LblEcho(0) = Format$(k8 + 1, "000")
                _LblEcho_0.Text = LblEcho(0)
            Else
                LblEcho(1) = Format$(k8 + 1, "000")
                _LblEcho_1.Text = LblEcho(1)
            End If
        ElseIf k7 = 27 Then 'esc
        End If

        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub
    Private Sub LstHa_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LstHa.SelectedIndexChanged
        Dim iFirst, iSel As Short

        ' Changes raised while Load is still filling the form are ignored.
        If MainDangInit Then Exit Sub
        iFirst = LstHa.TopIndex
        iSel = LstHa.SelectedIndex
        ' This keeps the selection within the first four visible rows by scrolling one row. For
        ' example, with TopIndex 10 and selection 14, TopIndex becomes 11.
        If iSel > iFirst + 3 Then
            LstHa.TopIndex = iFirst + 1
        End If
    End Sub
    Public Sub MMControl1_PlayClick(ByVal eventSender As System.Object, ByVal eventArgs As AxMCI.DmciEvents_PlayClickEvent) Handles MMControl1.PlayClick
        Dim StartMeasure, StartPos, StartMeasureNo As Integer

        ' Setting cancel stops the control's own play action, and PlayMCI1 starts playback from
        ' the computed position instead.
        eventArgs.cancel = True

        StartMeasure = _CanGatOut_1.Value

        ' When the scrollbar is at its Maximum, playback starts again from measure 0 instead of
        ' starting at the end.
        If StartMeasure = _CanGatOut_1.Maximum Then StartMeasure = 0

        ' The start position is the measure index times the measure length. For example, measure 3
        ' with a MeasureLen of 480 gives 1440.
        StartPos = StartMeasure * MeasureLen
        OldMeasure = -1

        PlayMCI1(StartPos)

        Ak = 0
        StartMeasureNo = StartMeasure + 1
        ' The labels show measure numbers counted from 1, while StartMeasure counts from 0.
        LblHa.Text = StartMeasureNo
        LblPlayFrom.Text = StartMeasureNo
    End Sub
    
End Class
