' Saves the current style setting to a text file and reads such files back into the shared globals
' and the FrmMain and FrmSections controls. A file holds five slot style names with volumes, a 5×5
' table of program number, volume and InstM per part, a version marker with StyMode, and two echo
' values with their scales. CmdSave_Click writes this 32-line layout and is started by the Save
' button or by Enter in the path box. LoadStySetting counts a file's non-empty lines and hands it
' to LoadStySetting416 (20 lines, three slots) or LoadStySetting418 (32 lines, five slots). Both
' loaders read everything into locals first, match the stored style names, copy only in-range
' values into the globals and then refresh the display for the slot in GlSectNo. Cancel, Esc, loss
' of focus, deactivation and closing all hide the form instead of disposing it, so DefInstance
' keeps returning the same instance.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Windows.Forms
Friend Class FrmSaveSetting
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Registers itself as the default instance in two cases: when it is being created by the
    ''' DefInstance getter (m_InitializingDefInstance is set), or when this form type declares the
    ''' application's entry point. Any other instance leaves m_vb6FormDefInstance alone.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                ' Reading the entry point can fail, for example when no managed entry assembly
                ' exists; the empty Catch then just skips the registration.
                Try
                    'For the start-up form, the first instance created is the default instance.
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        InitializeComponent()
    End Sub

#Region "Upgrade Support "
    ''' <summary>
    ''' Backing field for DefInstance; it stays Nothing until the constructor or the getter fills
    ''' it.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As FrmSaveSetting
    ''' <summary>
    ''' True only while the getter is running its own New, so the constructor knows to register that
    ''' instance.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean
    ''' <summary>
    ''' Lazily creates the shared instance and creates a new one if the old one was disposed, so
    ''' callers always get a usable form. The setter can replace or clear it.
    ''' </summary>
    Public Shared Property DefInstance() As FrmSaveSetting
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New FrmSaveSetting
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As FrmSaveSetting)
            m_vb6FormDefInstance = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Cancel only hides the form; the path text stays for the next time it is shown.
    ''' </summary>
    Private Sub CmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCancel.Click
        Me.Hide()

    End Sub


    Private Sub CmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSave.Click
        Dim NewFilePathName As String
        Dim Ans, MyAttr As Short
        Dim SoHfS, SoHfW As Short
        Dim MsgStr As String

        ' An empty or blank path returns at once, leaving the form shown so the user can type a
        ' name.
        NewFilePathName = Trim(Me.TxtSettingPathName.Text)

        If (NewFilePathName = "") Then
            Exit Sub
        End If

        ' Compares the last four characters case-insensitively, so "song" becomes "song" & SetExt
        ' while "SONG" & UCase(SetExt) is kept as typed.
        If UCase(VB.Right(NewFilePathName, 4)) <> UCase(SetExt) Then
            NewFilePathName = NewFilePathName + SetExt
        End If

        ' FileExists starts as True (-1 in a Short). FileLen raises an error for a missing file,
        ' and the File_Not_Found handler clears the flag and resumes at the next line.
        Dim FileExists As Short = True
        Dim lFileLen As Integer
        On Error GoTo File_Not_Found
        lFileLen = FileLen(NewFilePathName)
        On Error GoTo 0
        ' For an existing file, the form is hidden before any message box. A read-only file aborts
        ' the save, and a writable one is overwritten only after the user agrees.
        If FileExists Then
            '// pathname already exist

            Me.Hide()
            '//Get selected file attribute
            MyAttr = GetAttr(NewFilePathName) And FileAttribute.ReadOnly
            If MyAttr Then
                MsgBox("The file:" + Chr(10) + " " + NewFilePathName + "" + Chr(10) + "already exit and is read only, cannot overwrite.", MsgBoxStyle.Critical)
                Exit Sub
            End If
            MsgStr = "The file:" + Chr(10) + Chr(32) + NewFilePathName + Chr(10)
            MsgStr = MsgStr + "already exit. Click <Ok> to overwrite, or <Cancel> to abort:"
            ' MsgBox returns 1 for OK, so Cancel or closing the box leaves the file untouched.
            Ans = MsgBox(MsgStr, CType(MsgBoxStyle.OkCancel + MsgBoxStyle.Question, MsgBoxStyle))
            If (Ans <> 1) Then Exit Sub
        End If

        ' The echo values are taken from the LblEcho text through Val, so a label "007" is written
        ' as 7. The scales come straight from the two echo controls on FrmMain.
        SoHfS = Val(LblEcho(0))
        SoHfW = Val(LblEcho(1))

        Dim EchoScaleF1, EchoScaleF2 As Short
        EchoScaleF1 = FrmMain.DefInstance._CanGatEcho_0.Value
        EchoScaleF2 = FrmMain.DefInstance._CanGatEcho_1.Value

        Dim lFileNum As Short

        ' FreeFile returns an unused file number; it is taken just before FileOpen so no other
        ' open can claim it in between.
        lFileNum = FreeFile

        '// prepare to save File
        On Error GoTo Create_fail
        ' Only the open is guarded here. If the file cannot be created, Create_fail hides the form
        ' and reports it, and nothing is written.
        FileOpen(lFileNum, NewFilePathName, OpenMode.Output)
        On Error GoTo 0

        ' Each slot's line pairs the style file name at that slot's style index with the slot's
        ' accent volume; the loaders read the name back as F1..F5.
        WriteLine(lFileNum, BngStyF(StyIdxF1), GlAccVol(0))
        WriteLine(lFileNum, BngStyF(StyIdxF2), GlAccVol(1))
        WriteLine(lFileNum, BngStyF(StyIdxF3), GlAccVol(2))
        WriteLine(lFileNum, BngStyF(StyIdxF4), GlAccVol(3))
        WriteLine(lFileNum, BngStyF(StyIdxF5), GlAccVol(4))

        Dim J, I As Short
        Dim MyInstM As Short
        ' The table is written row by row, J = 0..4 and I = 0..4, matching the read order in
        ' LoadStySetting418.
        For J = 0 To 4
            For I = 0 To 4
                ' InstM and InstS are packed into one number. A non-zero InstM is written as is.
                ' InstM 0 with InstS 1 is written as 10. Any other InstM 0 is written as 0. For
                ' example, InstM 0 and InstS 1 gives 10, and InstM 2 gives 2 whatever InstS holds.
                ' The loaders split the number again with \ 10 and Mod 10.
                If InstM(J, I) = 0 Then
                    If InstS(J, I) = 1 Then
                        MyInstM = 10 'InstS = 1 is an indicator for 10 InstM
                    Else
                        MyInstM = 0
                    End If
                Else 'value > 0
                    MyInstM = InstM(J, I)
                End If
                WriteLine(lFileNum, ProgNum(J, I), BngVol(J, I), MyInstM)
            Next I
        Next J

        ' The loaders read this line into SoHfWGather and SoHfSGather and use neither value
        ' afterwards.
        WriteLine(lFileNum, 1, StyMode) '// Version 1.0
        ' The loaders read these four values back as EchoF01, EchoScaleF1, EchoF02 and
        ' EchoScaleF2.
        WriteLine(lFileNum, SoHfS, EchoScaleF1, SoHfW, EchoScaleF2)
        '// Close File
        FileClose(lFileNum)

        Me.Hide()
        Exit Sub

' Reached only from the FileLen call; Resume Next continues with On Error GoTo 0, and the save
' goes on as a new file.
File_Not_Found:
        FileExists = 0
        Resume Next

' Reached only when FileOpen fails. The form is hidden and the error shown; nothing has been
' written and no file is open.
Create_fail:
        Me.Hide()
        MsgBox("Cannot creat file <" & NewFilePathName & ">.", MsgBoxStyle.Critical)

    End Sub

    ''' <summary>
    ''' Deactivating the form hides it, so the dialog never stays open behind another window.
    ''' </summary>
    Private Sub FrmSaveSetting_Deactivate(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Deactivate
        '// Nobody is allow to delete this subroutine
        Me.Hide()

    End Sub

    ''' <summary>
    ''' Esc (ASCII 27) hides the form. A key whose character maps to 0 is marked handled so it goes
    ''' no further.
    ''' </summary>
    Private Sub FrmSaveSetting_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 27 Then '// ESC key
            Me.Hide()
        End If

        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Losing focus also hides the form, the same as deactivation.
    ''' </summary>
    Private Sub FrmSaveSetting_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.LostFocus
        Me.Hide()

    End Sub


    ''' <summary>
    ''' Cancels every close request and hides the form instead, so the instance behind DefInstance
    ''' and its path text survive for reuse.
    ''' </summary>
    Private Sub FrmSaveSetting_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim Cancel As Short = eventArgs.Cancel
        Cancel = True
        Me.Hide()
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Returns non-zero on success and 0 on failure. The format is chosen by counting non-empty
    ''' lines up to the first empty line or end of file: 20 lines (3 + 15 + 2) means the three-slot
    ''' layout, 32 lines (5 + 25 + 2) means the five-slot layout, and any other count is rejected
    ''' with Bad_Data. On success, FrmSections.SaveOldSlots is called after the loader has updated
    ''' the slots.
    ''' </summary>
    Function LoadStySetting(ByVal aFilePathName As String, ByVal aFileName As String) As Short
        Dim LineCnt As Short
        Dim lFileNum As Short
        Dim InpLine As String
        Dim MsgStr As String
        lFileNum = FreeFile

        '// open file for reading
        On Error GoTo Open_fail
        FileOpen(lFileNum, aFilePathName, OpenMode.Input)
        On Error GoTo 0

        '// here to find out the Lines in this file
        LineCnt = 0
        InpLine = ""
        Do While Not EOF(lFileNum)
            InpLine = LineInput(lFileNum)
            If Not InpLine = "" Then
                LineCnt = LineCnt + 1
            Else
                Exit Do
            End If
        Loop
        ' The file is closed before the chosen loader opens it again from the start.
        FileClose(lFileNum)

        MsgStr = ""
        If LineCnt = 20 Then
            MsgStr = "V416 Style Setting "
            LoadStySetting = LoadStySetting416(aFilePathName, aFileName)
        ElseIf LineCnt = 32 Then
            MsgStr = "V418 Style Setting "
            LoadStySetting = LoadStySetting418(aFilePathName, aFileName)
        Else
            GoTo Bad_Data
        End If

        ' The loaders return True (-1) whenever they got past reading, even if some values were
        ' out of range, so only a read or open failure counts as 0 here.
        Select Case LoadStySetting
            Case 0
                MsgStr = MsgStr & "Load Error."
            Case Else ' <> 0
                MsgStr = MsgStr & "Load Ok."
                FrmSections.DefInstance.SaveOldSlots()
        End Select
        Exit Function

' An open failure returns 0 before any line is counted.
Open_fail:
        MsgBox("Cannot open file <" & aFilePathName & "> for reading.", MsgBoxStyle.Critical)
        LoadStySetting = 0
        Exit Function
' Reached for a line count other than 20 or 32; the count is shown in the message, and no globals
' have been changed.
Bad_Data:
        MsgBox("The data in <" _
            & aFilePathName _
            & "> is invalid: Bad LineCnt (" & LineCnt & ")", MsgBoxStyle.Critical)

        LoadStySetting = 0
        Exit Function

    End Function

    ''' <summary>
    ''' Loads the five-slot layout. All values go into local arrays first, so a read error
    ''' (Bad_Data) leaves every global untouched. Only after the file is closed are names matched
    ''' and in-range values copied. Returns 0 on open or read failure, otherwise True even when some
    ''' data was rejected; in that case a message lists the DataIsBad code and any style names that
    ''' were not found.
    ''' </summary>
    Private Function LoadStySetting418(ByVal aFilePathName As String, ByVal aFileName As String) As Short
        Dim SectSty, Sect1Sty, Sect2Sty, Sect3Sty, Sect4Sty, Sect5Sty As String
        Dim SectIdx1, SectIdx2, SectIdx3, SectIdx4, SectIdx5 As Short
        Dim Sty1Found, Sty2Found, Sty3Found, Sty4Found, Sty5Found As Short
        Dim J, I, NoOfSoHf, DataIsBad As Short
        Dim lFileNum As Short
        Dim lProgNum(5, 5) As Short
        Dim lBngVol(5, 6) As Short
        Dim lInstM(5, 5) As Short
        Dim lGlAccVol(5) As Short
        Dim MsgStr As String
        Dim InVal As Short
        Dim EchoF01, EchoF02 As Short
        Dim EchoScaleF1, EchoScaleF2 As Short
        Dim SoHfSGather, SoHfWGather As Short
        Dim SectIdxOld As Short
        Dim InpStr, InpStr2, InpStr3, InpStr4, InpStr5 As String
        Dim Ext, NewFileName As String
        Dim F1, F2, F3, F4, F5 As String
        Dim F_1, F_2, F_3, F_4, F_5 As Short
        DataIsBad = 0
        ' The current slot number is saved because GlSectNo is stepped through 0..4 below while
        ' the slots are assigned, and it is restored before the display refresh.
        SectIdxOld = GlSectNo

        LoadStySetting418 = 0

        F1 = ""
        F2 = ""
        F3 = ""
        F4 = ""
        F5 = ""
        InpStr = ""
        InpStr2 = ""
        InpStr3 = ""
        InpStr4 = ""
        InpStr5 = ""
        lFileNum = FreeFile

        '// open file for reading
        On Error GoTo Open_fail
        FileOpen(lFileNum, aFilePathName, OpenMode.Input)
        ' From here on, any read error, such as a short file or text where a number is expected,
        ' jumps to Bad_Data, which closes the file.
        On Error GoTo Bad_Data

        Input(lFileNum, F1)
        Input(lFileNum, lGlAccVol(0))

        Input(lFileNum, F2)
        Input(lFileNum, lGlAccVol(1))

        Input(lFileNum, F3)
        Input(lFileNum, lGlAccVol(2))

        Input(lFileNum, F4)
        Input(lFileNum, lGlAccVol(3))

        Input(lFileNum, F5)
        Input(lFileNum, lGlAccVol(4))

        For J = 0 To 4
            For I = 0 To 4
                Input(lFileNum, lProgNum(J, I))
                Input(lFileNum, lBngVol(J, I))
                Input(lFileNum, lInstM(J, I))
            Next I
        Next J

        ' Matching the save layout, SoHfWGather and SoHfSGather receive the "1, StyMode" line, and
        ' the next four values are the echo line.
        Input(lFileNum, SoHfWGather)
        Input(lFileNum, SoHfSGather)
        Input(lFileNum, EchoF01)
        Input(lFileNum, EchoScaleF1)
        Input(lFileNum, EchoF02)
        Input(lFileNum, EchoScaleF2)
        '// close file
        FileClose(lFileNum)
        On Error GoTo 0
        F_1 = 0
        F_2 = 0
        F_3 = 0
        F_4 = 0
        F_5 = 0
        SectIdx1 = 0
        ' Names are upper-cased once here and each candidate is upper-cased in the loop, so the
        ' match ignores case.
        F1 = UCase(F1)
        F2 = UCase(F2)
        F3 = UCase(F3)
        F4 = UCase(F4)
        F5 = UCase(F5)

        ' Takes the first style in BngStyF(0..SoStysLoaded-1) whose name matches. If none matches,
        ' SectIdx1 stays 0 and F_1 stays 0, so slot 1 falls back to the first loaded style and the
        ' final message reports the name.
        For J = 0 To SoStysLoaded - 1
            '// look for F1 from F_1 through SoStysLoaded - 1
            If F1 = UCase(BngStyF(J)) Then
                SectIdx1 = J
                F_1 = True
                Exit For
            End If
        Next J
        If Not F_1 Then
            MsgBox("Not Ok1")
        End If

        SectIdx2 = 0
        For J = 0 To SoStysLoaded - 1
            '// look for F2 from F_2 through SoStysLoaded - 1
            If F2 = UCase(BngStyF(J)) Then
                SectIdx2 = J
                F_2 = True
                Exit For
            End If
        Next J
        If Not F_2 Then
            MsgBox("Not Ok2")
        End If

        SectIdx3 = 0
        For J = 0 To SoStysLoaded - 1
            '// look for F3 from F_3 through SoStysLoaded - 1
            If F3 = UCase(BngStyF(J)) Then
                SectIdx3 = J
                F_3 = True
                Exit For
            End If
        Next J
        If Not F_3 Then
            MsgBox("Not Ok3")
        End If

        SectIdx4 = 0
        For J = 0 To SoStysLoaded - 1
            '// look for F4 from F_4 through SoStysLoaded - 1
            If F4 = UCase(BngStyF(J)) Then
                SectIdx4 = J
                F_4 = True
                Exit For
            End If
        Next J
        If Not F_4 Then
            MsgBox("Not Ok4")
        End If

        SectIdx5 = 0
        For J = 0 To SoStysLoaded - 1
            '// look for F5 from F_5 through SoStysLoaded - 1
            If F5 = UCase(BngStyF(J)) Then
                SectIdx5 = J
                F_5 = True
                Exit For
            End If
        Next J
        If Not F_5 Then
            MsgBox("Not Ok5")
        End If

        '// Copy the names of the sections to load
        Sect1Sty = BngSty(SectIdx1)
        ' Each slot's index is turned into its BngSty name, which is what the FrmSections style
        ' list holds.
        Sect2Sty = BngSty(SectIdx2)
        Sect3Sty = BngSty(SectIdx3)
        Sect4Sty = BngSty(SectIdx4)
        Sect5Sty = BngSty(SectIdx5)

        '// find out the Indexes in the SectionIndexCtrl
        '// then get the SectIndex
        Sty1Found = 0
        Sty2Found = 0
        Sty3Found = 0
        Sty4Found = 0
        Sty5Found = 0
        ' Searches the full FrmSections style list with exact equality. For each slot it writes
        ' the list position, formatted "0000" (position 7 becomes "0007"), into LstSectIdx and the
        ' name into LstSectStyles at that slot.
        NoOfSoHf = FrmSections.DefInstance.LstStyles.Items.Count - 1
        For I = 0 To NoOfSoHf
            SectSty = FrmSections.DefInstance.LstStyles.Items.Item(I)
            If Sect1Sty = SectSty Then ' to avoid two Sty have name of the same beginning, e.g.,
                '                               "Technopop & Draw Rhy-1" & "Technopop & Draw Rhy-16"
                FrmSections.DefInstance.LstSectIdx.Items.Item(0) = Format(I, "0000")
                FrmSections.DefInstance.LstSectStyles.Items.Item(0) = SectSty
                Sty1Found = True
            End If
            If Sect2Sty = SectSty Then ' to avoid two Sty have name of the same beginning, e.g.,
                '                               "Technopop & Draw Rhy-1" & "Technopop & Draw Rhy-16"
                FrmSections.DefInstance.LstSectIdx.Items.Item(1) = Format(I, "0000")
                FrmSections.DefInstance.LstSectStyles.Items.Item(1) = SectSty
                Sty2Found = True
            End If
            If Sect3Sty = SectSty Then ' to avoid two Sty have name of the same beginning, e.g.,
                '                               "Technopop & Draw Rhy-1" & "Technopop & Draw Rhy-16"
                FrmSections.DefInstance.LstSectIdx.Items.Item(2) = Format(I, "0000")
                FrmSections.DefInstance.LstSectStyles.Items.Item(2) = SectSty
                Sty3Found = True
            End If
            If Sect4Sty = SectSty Then ' to avoid two Sty have name of the same beginning, e.g.,
                '                               "Technopop & Draw Rhy-1" & "Technopop & Draw Rhy-16"
                FrmSections.DefInstance.LstSectIdx.Items.Item(3) = Format(I, "0000")
                FrmSections.DefInstance.LstSectStyles.Items.Item(3) = SectSty
                Sty4Found = True
            End If
            If Sect5Sty = SectSty Then ' to avoid two Sty have name of the same beginning, e.g.,
                '                               "Technopop & Draw Rhy-1" & "Technopop & Draw Rhy-16"
                FrmSections.DefInstance.LstSectIdx.Items.Item(4) = Format(I, "0000")
                FrmSections.DefInstance.LstSectStyles.Items.Item(4) = SectSty
                Sty5Found = True
            End If
            ' The search stops once all five slots are found; with duplicate list entries, the
            ' first match found before the stop is kept.
            If Sty1Found And Sty2Found And Sty3Found And Sty4Found And _
              Sty5Found Then
                Exit For
            End If
        Next I
        ' Debug-style messages naming each slot whose style was not in the FrmSections list; that
        ' slot keeps its previous LstSectStyles entry.
        If Sty1Found = False Then
            MsgBox("Found1 = False")
        End If
        If Sty2Found = False Then
            MsgBox("Found2 = False")
        End If
        If Sty3Found = False Then
            MsgBox("Found3 = False")
        End If
        If Sty4Found = False Then
            MsgBox("Found4 = False")
        End If
        If Sty5Found = False Then
            MsgBox("Found5 = False")
        End If


        ' Loading a setting resets StyMode to 0 and checks the first ChkGhQ8 box before the slots
        ' are assigned.
        StyMode = 0
        FrmSections.DefInstance._ChkGhQ8_0.Checked = True

        ' For each slot: record the style index, read the slot's name back from LstSectStyles,
        ' show it on FrmMain from its fifth character on, and keep the full name in the matching
        ' SectNStySele global.
        GlSectNo = 0
        StyIdxF1 = SectIdx1
        SectSty = FrmSections.DefInstance.LstSectStyles.Items.Item(0)
        FrmMain.DefInstance._LblStyle_0.Text = Mid(SectSty, 5)
        Sect1StySele = SectSty
        GlSectNo = 1
        StyIdxF2 = SectIdx2
        SectSty = FrmSections.DefInstance.LstSectStyles.Items.Item(1)
        FrmMain.DefInstance._LblStyle_1.Text = Mid(SectSty, 5)
        Sect2StySele = SectSty
        GlSectNo = 2
        StyIdxF3 = SectIdx3
        SectSty = FrmSections.DefInstance.LstSectStyles.Items.Item(2)
        FrmMain.DefInstance._LblStyle_2.Text = Mid(SectSty, 5)
        Sect3StySele = SectSty
        GlSectNo = 3
        StyIdxF4 = SectIdx4
        SectSty = FrmSections.DefInstance.LstSectStyles.Items.Item(3)
        FrmMain.DefInstance._LblStyle_3.Text = Mid(SectSty, 5)
        Sect4StySele = SectSty
        GlSectNo = 4
        StyIdxF5 = SectIdx5
        SectSty = FrmSections.DefInstance.LstSectStyles.Items.Item(4)
        FrmMain.DefInstance._LblStyle_4.Text = Mid(SectSty, 5)
        Sect5StySele = SectSty

        ' Accent volumes must be within 20..100; an out-of-range value keeps the old global value
        ' and sets DataIsBad to 1.
        For J = 0 To 4
            InVal = lGlAccVol(J)
            If (InVal < 20 Or InVal > 100) Then
                DataIsBad = 1
            Else
                GlAccVol(J) = InVal
            End If
        Next J

        Dim MyRemainder, MyInstS As Short

        ' Each rejected value leaves its global unchanged and overwrites DataIsBad with its own
        ' code (2 program, 3 volume, 4 InstM), so the message shows only the last kind of fault
        ' found.
        For J = 0 To 4
            For I = 0 To 4
                InVal = lProgNum(J, I)
                If (InVal < 0 Or InVal > 128) Then
                    DataIsBad = 2
                Else
                    ProgNum(J, I) = InVal
                End If

                InVal = lBngVol(J, I)
                If (InVal < 0 Or InVal > 127) Then
                    DataIsBad = 3
                Else
                    BngVol(J, I) = InVal
                End If

                InVal = lInstM(J, I)
                If (InVal < 0 Or InVal > 10) Then
                    DataIsBad = 4
                End If
                ' Splits the packed value written by CmdSave_Click. 10 gives InstS 1 and InstM 0;
                ' 3 gives InstS 0 and InstM 3; 0 gives both 0. A non-zero remainder forces InstS
                ' to 0.
                MyInstS = InVal \ 10
                MyRemainder = InVal Mod 10
                If MyRemainder <> 0 Then MyInstS = 0
                ' Only 0..3 and 10 are stored; 4..9 fail the remainder test and values outside
                ' 0..10 fail the range test, so 5 sets DataIsBad = 4 and keeps the old InstM and
                ' InstS.
                If MyRemainder > 3 Or InVal < 0 Or InVal > 10 Then
                    DataIsBad = 4
                Else
                    InstM(J, I) = MyRemainder
                    InstS(J, I) = MyInstS
                End If
            Next I
        Next J

        ' With the saved slot restored, the five part controls on FrmMain are refreshed from row
        ' GlSectNo of the tables, including rows the file did not change.
        GlSectNo = SectIdxOld
        For J = 0 To 4
            If J = 0 Then
                FrmMain.DefInstance._CanGatVol_0.Value = BngVol(GlSectNo, J)
                FrmMain.DefInstance._LblProgNum_0.Text = Format$(ProgNum(GlSectNo, J))
                FrmMain.DefInstance._LblInstM_0.Text = Format$(InstM(GlSectNo, J))
            ElseIf J = 1 Then
                FrmMain.DefInstance._CanGatVol_1.Value = BngVol(GlSectNo, J)
                FrmMain.DefInstance._LblProgNum_1.Text = Format$(ProgNum(GlSectNo, J))
                FrmMain.DefInstance._LblInstM_1.Text = Format$(InstM(GlSectNo, J))
            ElseIf J = 2 Then
                FrmMain.DefInstance._CanGatVol_2.Value = BngVol(GlSectNo, J)
                FrmMain.DefInstance._LblProgNum_2.Text = Format$(ProgNum(GlSectNo, J))
                FrmMain.DefInstance._LblInstM_2.Text = Format$(InstM(GlSectNo, J))
            ElseIf J = 3 Then
                FrmMain.DefInstance._CanGatVol_3.Value = BngVol(GlSectNo, J)
                FrmMain.DefInstance._LblProgNum_3.Text = Format$(ProgNum(GlSectNo, J))
                FrmMain.DefInstance._LblInstM_3.Text = Format$(InstM(GlSectNo, J))
            ElseIf J = 4 Then
                FrmMain.DefInstance._CanGatVol_4.Value = BngVol(GlSectNo, J)
                FrmMain.DefInstance._LblProgNum_4.Text = Format$(ProgNum(GlSectNo, J))
                FrmMain.DefInstance._LblInstM_4.Text = Format$(InstM(GlSectNo, J))
            End If
            ' LblInstM keeps the single-digit text for each part of the current slot, next to the
            ' FrmMain labels.
            LblInstM(J) = Format$(InstM(GlSectNo, J), "0")
        Next J
        ' The current slot's own display is refreshed, and its accent volume is shown on the sixth
        ' gate control.
        Call FrmMain.DefInstance.DisplaySusSetting(GlSectNo)

        FrmMain.DefInstance._CanGatVol_5.Value = GlAccVol(GlSectNo)

        '// Now Sat' the SoHfS & SOHfW & EchoScaleFx
        If (EchoF01 > 0) And (EchoF01 < 129) Then
            ' Echo values 1..128 are shown as three digits (7 becomes "007") in both LblEcho and
            ' FrmMain. 0 or anything above 128 sets DataIsBad 5 or 6 and keeps the old echo.
            LblEcho(0) = Format(EchoF01, "000")
            FrmMain.DefInstance._LblEcho_0.Text = LblEcho(0)
        Else
            DataIsBad = 5
        End If

        If (EchoF02 > 0) And (EchoF02 < 129) Then
            LblEcho(1) = Format(EchoF02, "000")
            FrmMain.DefInstance._LblEcho_1.Text = LblEcho(1)
        Else
            DataIsBad = 6
        End If

        ' Echo scales must be 0..9; out-of-range values set DataIsBad 7 or 8 and leave the FrmMain
        ' controls unchanged.
        If (EchoScaleF1 >= 0) And (EchoScaleF1 <= 9) Then
            FrmMain.DefInstance._CanGatEcho_0.Value = EchoScaleF1
        Else
            DataIsBad = 7
        End If

        If (EchoScaleF2 >= 0) And (EchoScaleF2 <= 9) Then
            FrmMain.DefInstance._CanGatEcho_1.Value = EchoScaleF2
        Else
            DataIsBad = 8
        End If

        ' The path box is filled only for files ending in ".SET" (any case), so a later Save
        ' defaults to the loaded file; other files clear it.
        Ext = UCase(VB.Right(aFilePathName, 4))
        If Ext = ".SET" Then
            TxtSettingPathName.Text = aFilePathName
        Else
            TxtSettingPathName.Text = ""
        End If

        ' Keeps at most the last 25 characters of the file name for UserStyleLoad. A 30-character
        ' name becomes "..." followed by its last 25 characters; a 25-character or shorter name is
        ' kept unchanged.
        NewFileName = VB.Right(aFileName, 25)
        If NewFileName = aFileName Then
            UserStyleLoad = NewFileName
        Else
            UserStyleLoad = "..." & NewFileName
        End If

        ' The result is set to success before the warning check, so data warnings never turn the
        ' load into a failure.
        LoadStySetting418 = True
        If (DataIsBad > 0 Or _
            Not F_1 Or Not F_2 Or Not F_3 Or Not F_4 Or Not F_5 Or _
            Not Sty1Found Or Not Sty2Found Or Not Sty3Found Or _
            Not Sty4Found Or Not Sty5Found) Then
            MsgStr = "Some data in " & aFileName _
              & " are bad or no longer valid." & Chr(10) _
              & "Default values has been used instead. " _
              & "You may need to Re-Set the Style Settings. " _
                & "DataIsBad=<" & DataIsBad & ">" & Chr(10)
            ' Missing style names are listed once each: a name equal to an earlier listed one is
            ' skipped. An empty first name is not added to the list.
            If Not F_1 Or Not F_2 Or Not F_3 Or Not F_4 Or Not F_5 Then
                MsgStr = MsgStr _
                  & "The style data file "
                If Not F_1 Then
                    InpStr = F1
                    If InpStr <> "" Then
                        MsgStr = MsgStr & InpStr & Chr(32)
                    End If
                End If
                If Not F_2 Then
                    InpStr2 = F2
                    If InpStr2 <> InpStr Then
                        MsgStr = MsgStr & InpStr2 & Chr(32)
                    End If
                End If
                If Not F_3 Then
                    InpStr3 = F3
                    If InpStr3 <> InpStr And InpStr3 <> InpStr2 Then
                        MsgStr = MsgStr & InpStr3 & Chr(32)
                    End If
                End If
                If Not F_4 Then
                    InpStr4 = F4
                    If InpStr4 <> InpStr And InpStr4 <> InpStr2 And InpStr4 <> InpStr3 Then
                        MsgStr = MsgStr & InpStr4 & Chr(32)
                    End If
                End If
                If Not F_5 Then
                    InpStr5 = F5
                    If InpStr5 <> InpStr And InpStr5 <> InpStr2 And InpStr5 <> InpStr3 And InpStr5 <> InpStr4 Then
                        MsgStr = MsgStr & InpStr5 & Chr(32)
                    End If
                End If

                MsgStr = MsgStr & " not loaded or not available."
            End If
            MsgBox(MsgStr, MsgBoxStyle.Information)
        End If

        Exit Function

' An open failure leaves the result at 0; no file is open and nothing has been read.
Open_fail:
        MsgBox("Cannot open file <" & aFilePathName & "> for reading.", MsgBoxStyle.Critical)
        Exit Function
' A read failure closes the file and returns 0 before any global or control has been touched.
Bad_Data:
        FileClose(lFileNum)
        MsgBox("Data in <" & aFileName & "> is invalid. The data not loaded.", MsgBoxStyle.Critical)

        Exit Function
    End Function

    ''' <summary>
    ''' Loads the three-slot layout the same way as LoadStySetting418, for slots 0..2 only. Slots 3
    ''' and 4 keep their previous styles, volumes and table rows, and no separate messages are shown
    ''' for unmatched names or list entries; they appear only in the final summary.
    ''' </summary>
    Private Function LoadStySetting416(ByVal aFilePathName As String, ByVal aFileName As String) As Short
        Dim SectSty, Sect1Sty, Sect2Sty, Sect3Sty As String
        Dim SectIdx1, SectIdx2, SectIdx3 As Short
        Dim Sty1Found, Sty2Found, Sty3Found As Short
        Dim J, I, NoOfSoHf, DataIsBad As Short
        Dim lFileNum As Short
        Dim lProgNum(3, 5) As Short
        Dim lBngVol(3, 6) As Short
        Dim lInstM(3, 5) As Short
        Dim lGlAccVol(3) As Short
        Dim MsgStr As String
        Dim InVal As Short
        Dim EchoF01, EchoF02 As Short
        Dim EchoScaleF1, EchoScaleF2 As Short
        Dim SoHfSGather, SoHfWGather As Short
        Dim SectIdxOld As Short
        Dim InpStr, InpStr2, InpStr3 As String
        Dim Ext, NewFileName As String
        Dim F1, F2, F3 As String
        Dim F_1, F_2, F_3 As Short
        DataIsBad = 0
        SectIdxOld = GlSectNo

        LoadStySetting416 = 0

        '// Prepare the file for loading SoHf
        F1 = ""
        F2 = ""
        F3 = ""
        InpStr = ""
        InpStr2 = ""
        InpStr3 = ""

        lFileNum = FreeFile

        '// open file for reading
        On Error GoTo Open_fail
        FileOpen(lFileNum, aFilePathName, OpenMode.Input)
        ' Any read error after the open, including a file shorter than the 20-line layout, jumps
        ' to Bad_Data, which closes the file.
        On Error GoTo Bad_Data

        Input(lFileNum, F1)
        Input(lFileNum, lGlAccVol(0))

        Input(lFileNum, F2)
        Input(lFileNum, lGlAccVol(1))

        Input(lFileNum, F3)
        Input(lFileNum, lGlAccVol(2))

        ' Three slot rows of five parts each, matching the 15 table lines counted by
        ' LoadStySetting.
        For J = 0 To 2
            For I = 0 To 4
                Input(lFileNum, lProgNum(J, I))
                Input(lFileNum, lBngVol(J, I))
                Input(lFileNum, lInstM(J, I))
            Next I
        Next J

        Input(lFileNum, SoHfWGather)
        Input(lFileNum, SoHfSGather)
        Input(lFileNum, EchoF01)
        Input(lFileNum, EchoScaleF1)
        Input(lFileNum, EchoF02)
        Input(lFileNum, EchoScaleF2)
        '// close file
        FileClose(lFileNum)
        On Error GoTo 0
        F_1 = 0
        F_2 = 0
        F_3 = 0
        SectIdx1 = 0
        F1 = UCase(F1)
        F2 = UCase(F2)
        F3 = UCase(F3)

        ' As in the five-slot loader, a name not found leaves its index at 0, so the slot falls
        ' back to the first loaded style.
        For J = 0 To SoStysLoaded - 1
            '// look for F1 from F_1 through SoStysLoaded - 1
            If F1 = UCase(BngStyF(J)) Then
                SectIdx1 = J
                F_1 = True
                Exit For
            End If
        Next J

        SectIdx2 = 0
        For J = 0 To SoStysLoaded - 1
            '// look for F2 from F_2 through SoStysLoaded - 1
            If F2 = UCase(BngStyF(J)) Then
                SectIdx2 = J
                F_2 = True
                Exit For
            End If
        Next J

        SectIdx3 = 0
        For J = 0 To SoStysLoaded - 1
            '// look for F3 from F_3 through SoStysLoaded - 1
            If F3 = UCase(BngStyF(J)) Then
                SectIdx3 = J
                F_3 = True
                Exit For
            End If
        Next J

        '// Copy the names of the sections to load
        Sect1Sty = BngSty(SectIdx1)
        ' The found style names are matched exactly against the FrmSections list to fill slots
        ' 0..2 of LstSectIdx and LstSectStyles.
        Sect2Sty = BngSty(SectIdx2)
        Sect3Sty = BngSty(SectIdx3)

        '// find out the Indexes in the SectionIndexCtrl
        '// then get the SectIndex
        Sty1Found = 0
        Sty2Found = 0
        Sty3Found = 0
        NoOfSoHf = FrmSections.DefInstance.LstStyles.Items.Count - 1
        For I = 0 To NoOfSoHf
            SectSty = FrmSections.DefInstance.LstStyles.Items.Item(I)
            If Sect1Sty = SectSty Then ' to avoid two Sty have name of the same beginning, e.g.,
                '                               "Technopop & Draw Rhy-1" & "Technopop & Draw Rhy-16"
                FrmSections.DefInstance.LstSectIdx.Items.Item(0) = Format(I, "0000")
                FrmSections.DefInstance.LstSectStyles.Items.Item(0) = SectSty
                Sty1Found = True
            End If
            If Sect2Sty = SectSty Then ' to avoid two Sty have name of the same beginning, e.g.,
                '                               "Technopop & Draw Rhy-1" & "Technopop & Draw Rhy-16"
                FrmSections.DefInstance.LstSectIdx.Items.Item(1) = Format(I, "0000")
                FrmSections.DefInstance.LstSectStyles.Items.Item(1) = SectSty
                Sty2Found = True
            End If
            If Sect3Sty = SectSty Then ' to avoid two Sty have name of the same beginning, e.g.,
                '                               "Technopop & Draw Rhy-1" & "Technopop & Draw Rhy-16"
                FrmSections.DefInstance.LstSectIdx.Items.Item(2) = Format(I, "0000")
                FrmSections.DefInstance.LstSectStyles.Items.Item(2) = SectSty
                Sty3Found = True
            End If
            If Sty1Found And Sty2Found And Sty3Found Then
                Exit For
            End If
        Next I

        ' StyMode is reset and slots 0..2 are assigned with GlSectNo stepped to each slot in turn;
        ' slots 3 and 4 are not touched.
        StyMode = 0
        FrmSections.DefInstance._ChkGhQ8_0.Checked = True

        GlSectNo = 0
        StyIdxF1 = SectIdx1
        SectSty = FrmSections.DefInstance.LstSectStyles.Items.Item(0)
        FrmMain.DefInstance._LblStyle_0.Text = Mid(SectSty, 5)
        Sect1StySele = SectSty
        GlSectNo = 1
        StyIdxF2 = SectIdx2
        SectSty = FrmSections.DefInstance.LstSectStyles.Items.Item(1)
        FrmMain.DefInstance._LblStyle_1.Text = Mid(SectSty, 5)
        Sect2StySele = SectSty
        GlSectNo = 2
        StyIdxF3 = SectIdx3
        SectSty = FrmSections.DefInstance.LstSectStyles.Items.Item(2)
        FrmMain.DefInstance._LblStyle_2.Text = Mid(SectSty, 5)
        Sect3StySele = SectSty

        ' The same ranges as the five-slot loader apply, but only rows 0..2 are checked and
        ' stored.
        For J = 0 To 2
            InVal = lGlAccVol(J)
            If (InVal < 20 Or InVal > 100) Then
                DataIsBad = 1
            Else
                GlAccVol(J) = InVal
            End If
        Next J

        Dim MyRemainder, MyInstS As Short

        For J = 0 To 2
            For I = 0 To 4
                InVal = lProgNum(J, I)
                If (InVal < 0 Or InVal > 128) Then
                    DataIsBad = 2
                Else
                    ProgNum(J, I) = InVal
                End If

                InVal = lBngVol(J, I)
                If (InVal < 0 Or InVal > 127) Then
                    DataIsBad = 3
                Else
                    BngVol(J, I) = InVal
                End If

                InVal = lInstM(J, I)
                If (InVal < 0 Or InVal > 10) Then
                    DataIsBad = 4
                End If
                MyInstS = InVal \ 10
                MyRemainder = InVal Mod 10
                If MyRemainder <> 0 Then MyInstS = 0
                If MyRemainder > 3 Or InVal < 0 Or InVal > 10 Then
                    DataIsBad = 4
                Else
                    InstM(J, I) = MyRemainder
                    InstS(J, I) = MyInstS
                End If
            Next I
        Next J

        ' The display loop still covers all five parts of the restored slot, which may be slot 3
        ' or 4 holding data from before this load.
        GlSectNo = SectIdxOld
        For J = 0 To 4
            If J = 0 Then
                FrmMain.DefInstance._CanGatVol_0.Value = BngVol(GlSectNo, J)
                FrmMain.DefInstance._LblProgNum_0.Text = Format$(ProgNum(GlSectNo, J))
                FrmMain.DefInstance._LblInstM_0.Text = Format$(InstM(GlSectNo, J))
            ElseIf J = 1 Then
                FrmMain.DefInstance._CanGatVol_1.Value = BngVol(GlSectNo, J)
                FrmMain.DefInstance._LblProgNum_1.Text = Format$(ProgNum(GlSectNo, J))
                FrmMain.DefInstance._LblInstM_1.Text = Format$(InstM(GlSectNo, J))
            ElseIf J = 2 Then
                FrmMain.DefInstance._CanGatVol_2.Value = BngVol(GlSectNo, J)
                FrmMain.DefInstance._LblProgNum_2.Text = Format$(ProgNum(GlSectNo, J))
                FrmMain.DefInstance._LblInstM_2.Text = Format$(InstM(GlSectNo, J))
            ElseIf J = 3 Then
                FrmMain.DefInstance._CanGatVol_3.Value = BngVol(GlSectNo, J)
                FrmMain.DefInstance._LblProgNum_3.Text = Format$(ProgNum(GlSectNo, J))
                FrmMain.DefInstance._LblInstM_3.Text = Format$(InstM(GlSectNo, J))
            ElseIf J = 4 Then
                FrmMain.DefInstance._CanGatVol_4.Value = BngVol(GlSectNo, J)
                FrmMain.DefInstance._LblProgNum_4.Text = Format$(ProgNum(GlSectNo, J))
                FrmMain.DefInstance._LblInstM_4.Text = Format$(InstM(GlSectNo, J))
            End If
            LblInstM(J) = Format$(InstM(GlSectNo, J), "0")
        Next J
        Call FrmMain.DefInstance.DisplaySusSetting(GlSectNo)

        FrmMain.DefInstance._CanGatVol_5.Value = GlAccVol(GlSectNo)

        '// Now Sat' the SoHfS & SOHfW & EchoScaleFx

        If (EchoF01 > 0) And (EchoF01 < 129) Then
            ' Echo and echo-scale checks match the five-slot loader, including DataIsBad codes 5
            ' to 8.
            LblEcho(0) = Format(EchoF01, "000")
            FrmMain.DefInstance._LblEcho_0.Text = LblEcho(0)
        Else
            DataIsBad = 5
        End If

        If (EchoF02 > 0) And (EchoF02 < 129) Then
            LblEcho(1) = Format(EchoF02, "000")
            FrmMain.DefInstance._LblEcho_1.Text = LblEcho(1)
        Else
            DataIsBad = 6
        End If

        If (EchoScaleF1 >= 0) And (EchoScaleF1 <= 9) Then
            FrmMain.DefInstance._CanGatEcho_0.Value = EchoScaleF1
        Else
            DataIsBad = 7
        End If

        If (EchoScaleF2 >= 0) And (EchoScaleF2 <= 9) Then
            FrmMain.DefInstance._CanGatEcho_1.Value = EchoScaleF2
        Else
            DataIsBad = 8
        End If

        Ext = UCase(VB.Right(aFilePathName, 4))
        If Ext = ".SET" Then
            TxtSettingPathName.Text = aFilePathName
        Else
            TxtSettingPathName.Text = ""
        End If

        NewFileName = VB.Right(aFileName, 25)
        If NewFileName = aFileName Then
            UserStyleLoad = NewFileName
        Else
            UserStyleLoad = "..." & NewFileName
        End If

        ' Success is reported as True (-1) even when the warning below is shown; this summary
        ' omits the DataIsBad code.
        LoadStySetting416 = True
        If DataIsBad > 0 Or Not F_1 Or Not F_2 Or Not F_3 Or _
            Not Sty1Found Or Not Sty2Found Or Not Sty3Found Then
            MsgStr = "Some data in " & aFileName _
              & " are bad or no longer valid." & Chr(10) _
              & "Default values has been used instead. " _
              & "You may need to Re-Set the Style Settings." & Chr(10)
            ' As in the five-slot loader, each missing name is listed once, and an empty first
            ' name is not shown.
            If (Not F_1 Or Not F_2 Or Not F_3) Then
                MsgStr = MsgStr _
                  & "The style data file "
                If Not F_1 Then
                    InpStr = F1
                    If InpStr <> "" Then
                        MsgStr = MsgStr & InpStr & Chr(32)
                    End If
                End If
                If Not F_2 Then
                    InpStr2 = F2
                    If InpStr2 <> InpStr Then
                        MsgStr = MsgStr & InpStr2 & Chr(32)
                    End If
                End If
                If Not F_3 Then
                    InpStr3 = F3
                    If InpStr3 <> InpStr And InpStr3 <> InpStr2 Then
                        MsgStr = MsgStr & InpStr3 & Chr(32)
                    End If
                End If
                MsgStr = MsgStr & " not loaded or not available."
            End If
            MsgBox("V416Set Load Error:" & vbLf & MsgStr, MsgBoxStyle.Information)
        End If
        Exit Function
' A read error closes the file and returns 0 with the globals unchanged.
Bad_Data:
        FileClose(lFileNum)
        MsgBox("V416Set Load Error:" & vbLf & "Data in " _
            & aFileName _
            & " is invalid. The data not loaded.", MsgBoxStyle.Critical)

        Exit Function

' An open failure returns 0 without touching the file number.
Open_fail:
        MsgBox("V416Set Load Error:" & vbLf & "Cannot open file <" & aFilePathName & "> for reading.", MsgBoxStyle.Critical)
        Exit Function

    End Function


    ''' <summary>
    ''' Releasing Enter (key code 13) in the path box runs the same save as the Save button.
    ''' </summary>
    Private Sub TxtSettingPathName_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles TxtSettingPathName.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 13 Then
            Call CmdSave_Click(CmdSave, New System.EventArgs())
        End If
    End Sub

End Class
