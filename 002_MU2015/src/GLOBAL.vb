Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Math

Module [GLOBAL]
    ''' <summary>
    ''' ANSI entry point of the HTML Help API; callers pass one of the HH_ command constants
    ''' declared below as uCommand.
    ''' </summary>
    Public Declare Function HtmlHelp Lib "HHCtrl.ocx" Alias "HtmlHelpA" (ByVal hwndCaller As Integer, ByVal pszFile As String, ByVal uCommand As Integer, ByVal dwData As String) As Integer
    Public Declare Function GetFocus Lib "user32" () As Integer
    Public Declare Function GetCapture Lib "user32" () As Integer
    ''' <summary>
    ''' SetCapture sends all mouse input to the given window until ReleaseCapture is called;
    ''' GetCapture returns the window that holds the capture, or 0 if none does.
    ''' </summary>
    Public Declare Function SetCapture Lib "user32" (ByVal Hwnd As Integer) As Integer
    Public Declare Function ReleaseCapture Lib "user32" () As Integer
    ''' <summary>
    ''' On success (return 0) the device handle comes back through lphMidiOut, and that handle is
    ''' what midiOutShortMsg and midiOutClose take; a uDeviceID of MIDIMAPPER (-1) opens the MIDI
    ''' mapper rather than a numbered port.
    ''' </summary>
    Public Declare Function midiOutOpen Lib "winmm" (ByRef lphMidiOut As Integer, ByVal uDeviceID As Integer, ByVal dwCallback As Integer, ByVal dwInstance As Integer, ByVal dwFlags As Integer) As Integer
    Public Declare Function midiOutClose Lib "winmm" (ByVal hMidiOut As Integer) As Integer
    ''' <summary>
    ''' dwMsg packs the status byte in bits 0-7 and the two data bytes in bits 8-15 and 16-23; a
    ''' note-on on channel 1 with key 60 and velocity 100 is &amp;H90 Or (60 &lt;&lt; 8) Or (100
    ''' &lt;&lt; 16) = &amp;H643C90.
    ''' </summary>
    Public Declare Function midiOutShortMsg Lib "winmm" (ByVal hMidiOut As Integer, ByVal dwMsg As Integer) As Integer
    ''' <summary>
    ''' Opens an existing file only (FileMode.Open), so a missing path returns -1, as does any other
    ''' exception from the FileStream constructor; on success it returns the new handle from
    ''' lAddFile. A value of 3 in the low bits also selects ReadWrite, since only 0 and 1 are
    ''' tested.
    ''' </summary>
    Public Function lopen(ByVal lpPathName As String, ByVal iReadWrite As Integer) As Integer
        ' OF_READ 0, OF_WRITE 1, OF_READWRITE 2 in the low bits; the share bits above are ignored.
        Dim acc As IO.FileAccess = If((iReadWrite And 3) = 0, IO.FileAccess.Read, If((iReadWrite And 3) = 1, IO.FileAccess.Write, IO.FileAccess.ReadWrite))
        Try
            ' FileShare.ReadWrite lets the same file be opened again, through this layer or
            ' elsewhere, while this stream holds it.
            Return lAddFile(New IO.FileStream(lpPathName, IO.FileMode.Open, acc, IO.FileShare.ReadWrite))
        Catch
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Closes the stream and removes its entry, so a second lclose on the same handle returns -1;
    ''' lAddFile never issues that number again.
    ''' </summary>
    Public Function lclose(ByVal hFile As Integer) As Integer
        If Not lFiles.ContainsKey(hFile) Then Return -1
        lFiles(hFile).Close()
        lFiles.Remove(hFile)
        Return 0
    End Function
    ''' <summary>
    ''' Creates the file, or truncates an existing one to zero length, and opens it for reading and
    ''' writing; any exception, such as a missing directory, yields -1.
    ''' </summary>
    Public Function lcreat(ByVal lpPathName As String, ByVal iAttribute As Integer) As Integer
        Try
            ' As _lcreat, a read-only file is refused (root could still open it for writing here).
            If IO.File.Exists(lpPathName) AndAlso (IO.File.GetAttributes(lpPathName) And IO.FileAttributes.ReadOnly) <> 0 Then Return -1
            Return lAddFile(New IO.FileStream(lpPathName, IO.FileMode.Create, IO.FileAccess.ReadWrite, IO.FileShare.ReadWrite))
        Catch
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' iOrigin is cast straight to SeekOrigin, so 0, 1 and 2 mean from the start, from the current
    ''' position and from the end, matching FILE_BEGIN, FILE_CURRENT and FILE_END. The new position
    ''' goes through CInt, so a position above Integer.MaxValue raises OverflowException.
    ''' </summary>
    Public Function llseek(ByVal hFile As Integer, ByVal lOffset As Integer, ByVal iOrigin As Integer) As Integer
        If Not lFiles.ContainsKey(hFile) Then Return -1
        Return CInt(lFiles(hFile).Seek(lOffset, CType(iOrigin, IO.SeekOrigin)))
    End Function
    ''' <summary>
    ''' Reads up to wBytes bytes at the current position and returns the count read, which is 0 at
    ''' end of file. Example: lpBuffer ABCDEFGHIJ, wBytes 10 and three bytes xyz left in the file
    ''' give n = 3 and lpBuffer xyzDEFGHIJ.
    ''' </summary>
    Public Function lread(ByVal hFile As Integer, ByRef lpBuffer As String, ByVal wBytes As Integer) As Integer
        If Not lFiles.ContainsKey(hFile) Then Return -1
        ' b(wBytes - 1) makes an array of exactly wBytes elements; wBytes 0 gives an empty array
        ' and a read of nothing.
        Dim b(wBytes - 1) As Byte
        ' Stream.Read may return fewer than wBytes even before the end of the file, so n, not
        ' wBytes, bounds the loop below.
        Dim n As Integer = lFiles(hFile).Read(b, 0, wBytes)
        Dim s As New System.Text.StringBuilder(n)
        For i As Integer = 0 To n - 1
            ' Chr maps each byte to one character in the ANSI code page, the inverse of the Asc
            ' used in lwrite.
            s.Append(Chr(b(i)))
        Next
        ' As the Declare did, the characters after the bytes read keep their old values.
        If lpBuffer IsNot Nothing AndAlso lpBuffer.Length > n Then s.Append(lpBuffer.Substring(n))
        lpBuffer = s.ToString()
        Return n
    End Function
    ''' <summary>
    ''' Converts the first wBytes characters to bytes with Asc and writes them at the current
    ''' position; the return is wBytes, the count asked for, not a count measured after the write.
    ''' </summary>
    Public Function lwrite(ByVal hFile As Integer, ByVal lpBuffer As String, ByVal wBytes As Integer) As Integer
        If Not lFiles.ContainsKey(hFile) Then Return -1
        Dim b(wBytes - 1) As Byte
        For i As Integer = 0 To wBytes - 1
            b(i) = CByte(Asc(lpBuffer.Chars(i)))
        Next
        lFiles(hFile).Write(b, 0, wBytes)
        Return wBytes
    End Function
    ''' <summary>
    ''' The files open through the six functions above, by handle. They stand for the kernel32 calls
    ''' _lopen, _lcreat, _lread, _lwrite, _llseek and _lclose, one char per byte as the ANSI Declares
    ''' carried them (Chr/Asc in the ANSI code page).
    ''' </summary>
    Private lFiles As New Collections.Generic.Dictionary(Of Integer, IO.FileStream)
    ''' <summary>
    ''' Starts at 3 and is incremented before use in lAddFile, so the first handle issued is 4.
    ''' </summary>
    Private lNextHandle As Integer = 3

    ''' <summary>
    ''' Registers a stream under the next handle and returns that handle. Handles only grow and are
    ''' never reused: open, open, close the first, then open again yields 4, 5 and then 6.
    ''' </summary>
    Private Function lAddFile(ByVal f As IO.FileStream) As Integer
        lNextHandle = lNextHandle + 1
        lFiles(lNextHandle) = f
        Return lNextHandle
    End Function
    Public Declare Function AddFontResource Lib "gdi32" Alias "AddFontResourceA" (ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' lpBuffer must already hold nSize characters; the return is the number of characters written,
    ''' without the terminating null.
    ''' </summary>
    Public Declare Function GetWindowsDirectory Lib "kernel32"  Alias "GetWindowsDirectoryA" (ByVal lpBuffer As String, ByVal nSize As Integer) As Integer
    ''' <summary>
    ''' The structure is filled field by field in declaration order, so the field order of
    ''' SYSTEM_INFO below must not change.
    ''' </summary>
    Public Declare Sub GetSystemInfo Lib "kernel32" (ByRef lpSystemInfo As SYSTEM_INFO)

    Public Structure FILETIME
        Dim dwLowDateTime As Integer
        Dim dwHighDateTime As Integer
    End Structure
    ''' <summary>
    ''' Nine 32-bit fields in sequence, matching the 32-bit SYSTEM_INFO layout, with the pointers
    ''' and the processor mask held as Integer.
    ''' </summary>
    Public Structure SYSTEM_INFO
        Dim dwOemID As Integer
        Dim dwPageSize As Integer
        Dim lpMinimumApplicationAddress As Integer
        Dim lpMaximumApplicationAddress As Integer
        Dim dwActiveProcessorMask As Integer
        Dim dwNumberOrfProcessors As Integer
        Dim dwProcessorType As Integer
        Dim dwAllocationGranularity As Integer
        Dim dwReserved As Integer
    End Structure
    ''' <summary>
    ''' When marshalled, the two strings are by-value buffers of 128 and 14 characters, and
    ''' VBFixedString gives them the same lengths for VB file I/O.
    ''' </summary>
    Public Structure WIN32_FIND_DATA
        Dim dwFileAttributes As Integer
        Dim ftCreationTime As FILETIME
        Dim ftLastAccessTime As FILETIME
        Dim ftLastWriteTime As FILETIME
        Dim nFileSizeHigh As Integer
        Dim nFileSizeLow As Integer
        Dim dwReserved0 As Integer
        Dim dwReserved1 As Integer
        <VBFixedString(128), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=128)> Public cFileName As String
        <VBFixedString(14), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=14)> Public cAlternate As String
    End Structure
    Public Const MIXER_OBJECTF_MIXER As Integer = &H0
    Public Const MIDIMAPPER As Short = -1
    Public CmdClickedID As Byte = 0
    Public Playing As Short = 0
    Public Testing As Short = 0
    'Khai bao cac hang:
    Public Const gstrNULL As String = "" ' empty string
    Public Const gstrSEP_DIR As String = "\" ' windows dir sep char
    Public Const gstrSEP_REGKEY As String = "\" ' windows registry char
    Public Const gstrSEP_DRIVE As String = ":" ' windows drive separator
    Public Const gstrSEP_DIRALT As String = "/" ' alt dir sep
    Public Const gstrSEP_EXT As String = "." ' windows ext char
    Public Const gstrSEP_PROGID As String = "." ' progid separator
    Public Const gstrSEP_FILE As String = "|" ' save filename char
    Public Const gstrSEP_LIST As String = "|" ' save list separator
    Public Const gstrSEP_URL As String = "://" ' url common connector
    Public Const gstrSEP_URLDIR As String = "/" ' url dir sep char
    Public Const MCI_MODE_NOT_OPEN As Short = 524
    Public Const MCI_MODE_PLAY As Short = 526
    Public Const MCI_FORMAT_MILLISECONDS As Short = 0
    Public Const MCI_FORMAT_TMSF As Short = 10
    Public Const KeyFndCtrlCode As Integer = 19962005
    Public Const GlMaxMsCnt As Short = 260
    Public Const ListChangedColor As Integer = 128
    Public Const ListSavedOkColor As Integer = 0
    Public Const Ch1PosInLine As Short = 6, Ch2PosInLine As Short = 13, DrMPosInLine As Short = 20, InMPosInLine As Short = 24
    Public Const StyPosInLine As Short = 28, TxtPosInLine As Short = 29
    Public Const SetExt As String = ".set", MyHdStr As String = "MUS-Data", MUUserIDFName As String = "MUUserID.Txt"
    Public Const ReStartMUMess As String = "You need to Re-Start Ak Midi Composer now."
    ''' <summary>
    ''' Command codes passed as uCommand to HtmlHelp.
    ''' </summary>
    Public Const HH_INITIALIZE As Integer = 28
    Public Const HH_DISPLAY_TOPIC As Integer = 0
    Public Const HH_CLOSE_ALL As Integer = 18
    Public Const HH_UNINITIALIZE As Integer = 29
    Public Const MM1Interval As Short = 100

    'Khai bao cac bien String:
    Public DosFileName As String, KqName As String, OutName As String
    Public KqName2 As String, LcPcName As String, LcPcNameR As String, LcPcCode As String, LcPcPass As String
    Public MyRegName As String
    Public ThisSNo As String
    Public LoadName As String
    Public Sect1StySele As String, Sect2StySele As String, Sect3StySele As String, Sect4StySele As String, Sect5StySele As String
    Public UserStyleLoad As String, MyDataPath As String
    Public Const GlKqVal0 As Short = 25, GlKqVal1 As Short = 329, GlKqVal2 As Short = 332
    Public GlKqVal As Integer
    Public GlKqStr As String, GlPassStr As String
    Public Const MyRecipientsURL As String = "x„„€J??‡‡‡>]ytye„y|y„‰>s" & ChrW(127) & "}?U|u}u~„ƒ?c]d`busy€ƒ>„ˆ„"
    Public Const MySMTPServerURL As String = "x„„€J??‡‡‡>]ytye„y|y„‰>s" & ChrW(127) & "}?U|u}u~„ƒ?c]d`c†^q}u>„ˆ„"
    Public Const MyWebPath As String = "x„„€J??‡‡‡>]ytye„y|y„‰>s" & ChrW(127) & "}?U|u}u~„ƒ?_~buwyƒ„u‚>qƒ€O"
    Public Const MyWinFileM As String = "]…ABAAII>y~y"
    Public MyAppStr As String
    Public Const MUStr As String = "MuX6V10Light "
    Public Const ThisVersion As Short = 3438

    'Khai bao cac bien Long:
    Public Const LstHaMadeColor As Long = 0&, LstHaTempColor As Long = &H0&, Sty1Color As Long = &HFFFFFF
    Public Const Sty2Color As Long = &HFFFFFF, Sty3Color As Long = &HFFFFFF, Sty4Color As Long = &HFFFFFF, Sty5Color As Long = &HFFFFFF

    'Khai bao cac hang chuoi (Arrays):
    Public Const MyPath As String = "", ChordExt As String = ".chd", MyMusicType As String = "Notes.aco"
    Public Const DataName As String = "Data.aco", DataNamT As String = "DatT.txt", TimeStep As Integer = &H20
    Public Const MUsDataSet As String = "MUsDataSet.dat", MyCompoData As String = "cPara.dat", MyVUserData As String = "vPara.dat"
    Public Const KeyDetectEx As String = "KeyFindr.exe"
    Public Const KqKeyCodeFn As String = "KeyCode.dat"
    Public Const MyProg1 As String = "LoadMidi.exe", MyProg2 As String = "MakeAco.exe", MyProg3 As String = "Compose.exe", MyProg4 As String = "GetMelo.exe"
    Public Const MyProgX As String = "ComposeX.exe"
    Public BgKeySig(0 To 28) As String
    ''' <summary>
    ''' Bounds are inclusive, so ChordCntMax 512 gives 513 chord slots. The constant can be used
    ''' here although it is declared further down, because module constants are resolved regardless
    ''' of order.
    ''' </summary>
    Public BngChords(0 To ChordCntMax) As String, BngDrumMs(0 To 512) As String

    Public BngColWidth(0 To 8) As Short
    Public BngMode1(0 To GlMaxMsCnt) As String
    Public Const ChordCntMax As Integer = 512
    Public ChordCnt As Integer
    Public DrumMCnt As Integer
    Public Const TempData As String = "Temp.dat"
    Public Const ErrPathName1 As String = "Error1.msg", ErrPathName2 As String = "Error2.msg", ErrPathName3 As String = "Error3.msg", ErrPathName4 As String = "Error4.msg"
    Public Const MyInputSong As String = "InPut.bin", MyInputMel As String = "InpMel.bin", MyOutputMel As String = "Melody.bin", MoreMsInfo As String = "MsInfo.dat"
    Public Const KeysChInfo As String = "KeysData.Aco"
    Public Const MUChordChs As String = "679AaBCcDdEeFfGg#bMmso+-"
    Public Const MUDrumMChs As String = "0123456789"
    Public Const MUStyleChs As String = "12345"
    Public BngStyMadeName(0 To 5) As String, LblEcho(0 To 2) As String, LblInstM(0 To 5) As String, BngLoadMode(0 To 3) As String, BngAccMode(0 To 5) As String
    ''' <summary>
    ''' Two-dimensional Short tables indexed from 0 in both dimensions: 6 by 6, except BngVol, which
    ''' is 6 by 7.
    ''' </summary>
    Public ProgNum(0 To 5, 0 To 5) As Short, BngVol(0 To 5, 0 To 6) As Short, InstM(0 To 5, 0 To 5) As Short, InstS(0 To 5, 0 To 5) As Short
    Public HcVal(0 To 5, 0 To 5) As Short, PnVal(0 To 5, 0 To 5) As Short, ChVal(0 To 5, 0 To 5) As Short
    Public InstDefM(0 To 5, 0 To 5) As Short, InstDefS(0 To 5, 0 To 5) As Short
    Public GlAccVol(0 To 5) As Short
    ''' <summary>
    ''' BngSty and BngStyF hold SoStyMaxToLoad + 1 = 1001 entries each, while BngInst and BngDrum
    ''' hold 130.
    ''' </summary>
    Public BngInst(0 To 129) As String, BngSty(0 To SoStyMaxToLoad) As String, BngStyF(0 To SoStyMaxToLoad) As String, BngDrum(0 To 129) As String
    Public SystemInfo As SYSTEM_INFO

    Public dwCookie As Integer
    'BIEN KQ SHOW LEN FORM
    Public GlSectNo As Short
    Public MsDataIsBusy As Boolean
    Public nSectLenIdx As Short
    Public AutoMusicMade As Short
    Public IsAutoMusic As Short
    Public sAutoMusicType As String
    Public DaBamProceed As Short
    Public CurPlStyIdx As Short
    Public GlGetIDErr As Short
    Public IsReLoad As Short
    Public MessNo As Short  'ID of Message that you want to display.
    Public MessTimeOut As Short  'Timeout value of above message.
    'Constants
    Public Const ByteC As Short = 53
    Public Const SoSect416 As Short = 3
    Public Const SoTrks416 As Short = 5
    Public Const SoStyMaxToLoad As Short = 1000
    Public Const SoStyMustBeUsed As Short = 5
    Public Const SoCotInStyPanel As Short = 3
    Public Const SoHngInStyPanel As Short = 5
    Public Const SoGm As Short = 28
    Public MyVcCode As Short
    Public MyVmCode As Short
    Public Const MyCode As Short = 53
    'Hang So:
    Public Const MaxMakeCnt As Byte = 30
    'Bien so
    Public ICallTinhAc2 As Short  'to Disp Version Infor.

    Public IsBusy0 As Short
    Public IsBusy1 As Short
    Public IsBusy2 As Short
    Public IsBusy3 As Short

    'Main Form variable
    Public MainIsDown As Short
    Public MainLmDown As Single
    Public MainTmDown As Single
    Public MainDmDown As Single
    Public MainHmDown As Single
    Public MainCrWhnd As Integer
    Public MainWnWide As Single
    Public MainWnHeig As Single
    Public LicenOk As Short
    Public ServerOk As Short
    Public ListMsCnt As Short

    Public AutoMakeChord As Short
    Public AccMode As Short
    Public Ok1 As Short
    Public Ok2 As Short
    Public YearOk As Short
    Public SoMeasures As Short
    Public ChToChange As Short
    Public n1VisibleMsNo As Short
    Public LoadModeIdx As Short
    Public TestOk As Short
    Public StyMode As Short
    Public ByMe As Short

    Public Ak As Short
    Public MeasureLen As Integer
    Public HalfLen As Short
    ''' <summary>
    ''' MidiBuff is declared without bounds, so it stays Nothing until a ReDim sizes it.
    ''' </summary>
    Public MidiBuff() As Byte, MidiBuffSize As Integer
    Public NewSong As Short
    Public OldMeasure As Integer, TsMeasure As Short
    Public OutPutOk As Short
    Public SoStysLoaded As Short
    Public NeedToConvertML As Short
    Public NeedToRegister As Short
    Public NeedToHideFrmChord As Short
    Public MUsDataSetLoaded As Short
    Public MUsLoaded As Short
    Public CodeStartIdx As Integer
    Public OutIdx As Integer, InIdx As Integer
    Public InstToChange As Integer
    Public UserSwSty As Short, StyIdx As Short, StyIdxF1 As Short, StyIdxF2 As Short, StyIdxF3 As Short, StyIdxF4 As Short, StyIdxF5 As Short
    Public KeyDetectEr As Short, AutoIntMs As Short
    Public ExeBiSua As Short
    'Contants
    Public Const MsCol As Short = 1
    Public Const H1Col As Short = 2, H2Col As Short = 3, DrCol As Short = 4, InCol As Short = 5, StCol As Short = 6, TxCol As Short = 7

    Public FrmKeysOkClicked As Boolean

End Module
