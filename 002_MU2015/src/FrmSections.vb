' Lets the user assign one style from the full style list (LstStyles) to each of five section
' slots, then apply or cancel that choice. LstSectStyles holds each slot's style text and
' LstSectIdx the matching LstStyles row as four-digit text, while LstSectStylesOld and
' LstSectIdxOld keep the last applied copy that Cancel puts back. The Get buttons fill slots, Find
' searches LstStyles for the words typed in TxtFind, and Ok resolves each slot against the loaded
' BngSty table, updates FrmMain's labels and shared selections, then snapshots the slots. The form
' is reached through the shared DefInstance and is hidden rather than closed, so its slot state
' lasts between showings.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO
Partial Friend Class FrmSections
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared default form handed out by DefInstance; set either by the getter or by a constructor
    ''' run for the entry point's own form type.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As FrmSections
    ''' <summary>
    ''' True only while the DefInstance getter is inside New, so the constructor knows to store
    ''' itself as the default.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean

    Public Sub New()
        MyBase.New()
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                ' If the entry point can't be read, the empty Catch leaves the default unset and
                ' the form is still built.
                Try
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Returns the shared form, building a new one when none exists or the stored one was disposed.
    ''' Raising the flag around New makes the constructor store the new form itself. Set replaces
    ''' the stored form directly.
    ''' </summary>
    Public Shared Property DefInstance() As FrmSections
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New FrmSections()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As FrmSections)
            m_vb6FormDefInstance = Value
        End Set
    End Property

    ''' <summary>
    ''' Searches LstStyles from row nStartPos to the end for any of three pieces of the TxtFind
    ''' text. On the first row holding one, it selects that row, shows the piece in TxtFound and
    ''' returns -1. With no match, or empty search text, it returns 0 and clears TxtFound. A start
    ''' past the last row checks nothing and returns 0.
    ''' </summary>
    Private Function FindStrInStyleList(ByVal nStartPos As Short) As Short
        Dim StrFindT As String = ""
        Dim StrFind As String = ""
        Dim strOneT As String = ""
        Dim nStrLen As Short = 0
        Dim nFound As Short = 0
        Dim RetF As Short = 0
        Dim nListLast As Short = 0
        Dim iT As Short = 0
        Dim N_ADD As Short = 0
        Dim nPosStartT As Integer = 0
        Dim strOneLineT As String = ""
        Dim StrTb(3) As String
        Dim kT As Short = 0

        StrFindT = Trim(TxtFind.Text)

        If StrFindT = "" Then
            FindStrInStyleList = 0
            TxtFound.Text = ""
            Exit Function
        End If

        ' Splits the trimmed text into first word, second word and the rest. For "Big Band Swing
        ' Jazz", pass 0 reads "Big" and stops on the space with N_ADD at 5, and pass 1 reads
        ' "Band" with N_ADD at 10. Since 19 >= 10, the rest is "Swing Jazz". A double space gives
        ' an empty piece, so "A  B" yields "A", "" and "B".
        nStrLen = Len(StrFindT)
        N_ADD = 1
        For kT = 0 To 1
            StrTb(kT) = ""
            Do While N_ADD <= nStrLen
                strOneT = Mid(StrFindT, N_ADD, 1)
                N_ADD = N_ADD + 1
                If strOneT <> " " Then
                    StrTb(kT) = StrTb(kT) & strOneT
                Else
                    Exit Do
                End If
            Loop
        Next kT
        ' For a single word such as "Pop", N_ADD ends at 4, past the length 3, so the second and
        ' third pieces stay empty and are skipped in the loop.
        If nStrLen >= N_ADD Then
            StrTb(2) = Mid(StrFindT, N_ADD)
        Else
            StrTb(2) = ""
        End If

        nListLast = LstStyles.Items.Count - 1
        nFound = 0
        ' Within one row the pieces are tried in order, first word, then second, then the rest. So
        ' the first word wins the TxtFound text when several pieces occur in the same row. InStr
        ' with CompareMethod.Text makes each test a case-insensitive substring match.
        For iT = nStartPos To nListLast
            strOneLineT = LstStyles.Items(iT)
            nPosStartT = 0
            StrFind = StrTb(0)
            If StrFind <> "" Then
                nPosStartT = InStr(1, strOneLineT, StrFind, CompareMethod.Text)
                If nPosStartT > 0 Then nFound = -1
            End If
            ' nFound stays 0 until a match and the loop exits on the first one, so a later row never
            ' overrides an earlier one.
            If nFound Then
                LstStyles.SelectedIndex = iT
                TxtFound.Text = StrFind
                Exit For
            End If

            StrFind = StrTb(1)
            If StrFind <> "" Then
                nPosStartT = InStr(1, strOneLineT, StrFind, CompareMethod.Text)
                If nPosStartT > 0 Then nFound = -1
            End If
            If nFound Then
                LstStyles.SelectedIndex = iT
                TxtFound.Text = StrFind
                Exit For
            End If

            StrFind = StrTb(2)
            If StrFind <> "" Then
                nPosStartT = InStr(1, strOneLineT, StrFind, CompareMethod.Text)
                If nPosStartT > 0 Then nFound = -1
            End If
            If nFound Then
                LstStyles.SelectedIndex = iT
                TxtFound.Text = StrFind
                Exit For
            End If
        Next iT

        RetF = nFound
        FindStrInStyleList = RetF

        If RetF = 0 Then TxtFound.Text = ""

    End Function

    ''' <summary>
    ''' Find Next with wrap-around. With 10 rows and row 4 selected, rows 5 to 9 are searched, then
    ''' rows 0 to 9 if nothing turned up. With the last row selected, the search starts at row 0.
    ''' With an empty list nothing happens.
    ''' </summary>
    Private Sub CmdFind_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdFind.Click
        Dim nLastSel As Short = 0
        Dim nListLast As Short = 0
        Dim gResult As Short = 0

        nLastSel = LstStyles.SelectedIndex
        nListLast = LstStyles.Items.Count - 1
        If nListLast < 0 Then Exit Sub
        If nLastSel >= nListLast Then
            gResult = FindStrInStyleList(0)
        ElseIf nLastSel < nListLast Then
            gResult = FindStrInStyleList(nLastSel + 1)
            If gResult = 0 Then
                gResult = FindStrInStyleList(0)
            End If
        Else
            gResult = FindStrInStyleList(0)
        End If
    End Sub

    ''' <summary>
    ''' Takes the highlighted row in LstStyles; with none it does nothing. The slot keeps both the
    ''' name and its LstStyles row as four-digit text, so row 7 is stored as "0007".
    ''' </summary>
    Private Sub CmdGetSty1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdGetSty1.Click
        Dim nSty As Short = 0
        Dim strTB As String = ""

        nSty = LstStyles.SelectedIndex
        If nSty < 0 Then Exit Sub
        strTB = LstStyles.Items.Item(nSty)
        LstSectStyles.Items.Item(0) = strTB
        ' Other slots stay as they are, so each slot can be set on its own.
        LstSectIdx.Items.Item(0) = Format(nSty, "0000")
        On Error Resume Next
        LstStyles.Focus()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Puts the highlighted LstStyles row into slot 1 and keeps its row number as four-digit text.
    ''' When LstSectStyles holds fewer than two rows, slot 0 is given the same style first.
    ''' </summary>
    Private Sub CmdGetSty2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdGetSty2.Click
        Dim nSty As Short = 0
        Dim strTB As String = ""

        nSty = LstStyles.SelectedIndex
        If nSty < 0 Then Exit Sub
        strTB = LstStyles.Items.Item(nSty)
        If LstSectStyles.Items.Count < 2 Then
            LstSectStyles.Items.Item(0) = strTB
            LstSectIdx.Items.Item(0) = Format(nSty, "0000")
        End If
        LstSectStyles.Items.Item(1) = strTB
        LstSectIdx.Items.Item(1) = Format(nSty, "0000")
        ' Errors are ignored only around the focus call, so a failed Focus can't interrupt the
        ' click.
        On Error Resume Next
        LstStyles.Focus()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Puts the highlighted row into slot 2. When fewer than three slot rows exist, slots 0 and 1
    ''' take the same style first.
    ''' </summary>
    Private Sub CmdGetSty3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdGetSty3.Click
        Dim nSty As Short = 0
        Dim strTB As String = ""

        nSty = LstStyles.SelectedIndex
        If nSty < 0 Then Exit Sub
        strTB = LstStyles.Items.Item(nSty)
        If LstSectStyles.Items.Count < 3 Then
            LstSectStyles.Items.Item(0) = strTB
            LstSectIdx.Items.Item(0) = Format(nSty, "0000")
            LstSectStyles.Items.Item(1) = strTB
            LstSectIdx.Items.Item(1) = Format(nSty, "0000")
        End If
        LstSectStyles.Items.Item(2) = strTB
        LstSectIdx.Items.Item(2) = Format(nSty, "0000")
        On Error Resume Next
        LstStyles.Focus()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Puts the highlighted row into slot 3. When fewer than four slot rows exist, slots 0 to 2
    ''' take the same style first.
    ''' </summary>
    Private Sub CmdGetSty4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdGetSty4.Click
        Dim nSty As Short = 0
        Dim strTB As String = ""

        nSty = LstStyles.SelectedIndex
        If nSty < 0 Then Exit Sub
        strTB = LstStyles.Items.Item(nSty)
        If LstSectStyles.Items.Count < 4 Then
            LstSectStyles.Items.Item(0) = strTB
            LstSectIdx.Items.Item(0) = Format(nSty, "0000")
            LstSectStyles.Items.Item(1) = strTB
            LstSectIdx.Items.Item(1) = Format(nSty, "0000")
            LstSectStyles.Items.Item(2) = strTB
            LstSectIdx.Items.Item(2) = Format(nSty, "0000")
        End If
        LstSectStyles.Items.Item(3) = strTB
        LstSectIdx.Items.Item(3) = Format(nSty, "0000")
        On Error Resume Next
        LstStyles.Focus()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Puts the highlighted row into slot 4. When fewer than five slot rows exist, slots 0 to 3
    ''' take the same style first.
    ''' </summary>
    Private Sub CmdGetSty5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdGetSty5.Click
        Dim nSty As Short = 0
        Dim strTB As String = ""

        nSty = LstStyles.SelectedIndex
        If nSty < 0 Then Exit Sub
        strTB = LstStyles.Items.Item(nSty)
        If LstSectStyles.Items.Count < 5 Then
            LstSectStyles.Items.Item(0) = strTB
            LstSectIdx.Items.Item(0) = Format(nSty, "0000")
            LstSectStyles.Items.Item(1) = strTB
            LstSectIdx.Items.Item(1) = Format(nSty, "0000")
            LstSectStyles.Items.Item(2) = strTB
            LstSectIdx.Items.Item(2) = Format(nSty, "0000")
            LstSectStyles.Items.Item(3) = strTB
            LstSectIdx.Items.Item(3) = Format(nSty, "0000")
        End If
        LstSectStyles.Items.Item(4) = strTB
        LstSectIdx.Items.Item(4) = Format(nSty, "0000")
        On Error Resume Next
        LstStyles.Focus()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Writes every loaded style as "BngStyF = BngSty" lines plus a total line to StyleList.txt,
    ''' and checks LstStyles for a repeated name. The Cancel call first hides the form and restores
    ''' the saved slots.
    ''' </summary>
    Private Sub CmdListStys_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdListStys.Click
        If SoStysLoaded <= 0 Then Exit Sub
        CmdCancel_Click(CmdCancel, New System.EventArgs())
        Dim iT As Short = 0
        Dim MaxSty As Short = 0
        Dim strStyT As String = ""
        Dim strStyOneT As String = ""
        Dim nCheckT As Integer = 0
        Dim sBad As Short = 0
        Dim nFileNum As Short = 0
        Dim CrFileT As String = ""

        ' Only neighbouring rows are compared, trimmed and without regard to case, so "Rock"
        ' directly followed by "rock" is reported. The first row is compared with an empty string,
        ' so a blank first row also counts as a repeat.
        MaxSty = LstStyles.Items.Count
        strStyT = ""
        sBad = 0
        For iT = 0 To MaxSty - 1
            strStyOneT = Trim(CStr(LstStyles.Items(iT)))
            nCheckT = StrComp(strStyT, strStyOneT, CompareMethod.Text)
            If (nCheckT = 0) Then
                MsgBox("There are some styles with the same name in the Style List.", MsgBoxStyle.Information)
                LstStyles.SelectedIndex = iT
                sBad = -1
                Exit For
            End If
            strStyT = strStyOneT
        Next iT

        ' OpenMode.Output replaces any earlier StyleList.txt, resolved against the current
        ' directory.
        nFileNum = FreeFile()
        CrFileT = "StyleList.txt"
        FileOpen(nFileNum, CrFileT, OpenMode.Output)

        For iT = 0 To SoStysLoaded - 1
            strStyOneT = BngStyF(iT)
            strStyOneT = strStyOneT & " = " & BngSty(iT)
            PrintLine(nFileNum, strStyOneT)
        Next iT
        PrintLine(nFileNum, "Total = " & CStr(SoStysLoaded) & " styles.")

        FileClose(nFileNum)
        MsgBox("Your Styles Listing is saved in the file named " & CrFileT, MsgBoxStyle.Information)

        ' The form was hidden by the Cancel call, so it is shown again with the repeated row
        ' selected.
        If sBad Then DefInstance.Show()
    End Sub

    ''' <summary>
    ''' Applies the five slots. StyMode is taken from the check boxes, falling back to 0 when none
    ''' of the three is set. Each slot's stored row number picks its text in LstStyles, and that
    ''' text is looked up in BngSty. GlSectNo is changed on the way and put back at the end.
    ''' </summary>
    Sub DoSectionOkClick(ByVal RealOkClick As Boolean)
        Dim StyT As String = ""
        Dim iT As Short = 0
        Dim tbOld As String = ""
        Dim tbNew As String = ""
        Dim GlSectNoOld As Short = 0

        UserSwSty = 0
        GlSectNoOld = GlSectNo
        If _ChkGhQ8_1.Checked Then
            StyMode = 1
        ElseIf _ChkGhQ8_2.Checked Then
            StyMode = 2
        ElseIf _ChkGhQ8_3.Checked Then
            StyMode = 3
        Else
            StyMode = 0
        End If

        GlSectNo = 0
        ' With Option Strict Off the four-digit text converts implicitly, so "0007" selects row 7.
        StyIdx = LstSectIdx.Items.Item(0)
        StyT = LstStyles.Items.Item(StyIdx)
        ' Only the first equal BngSty entry is used. With no equal entry, this slot's StyIdxF,
        ' label and selection keep their previous values.
        For iT = 0 To SoStysLoaded - 1
            If (StyT = BngSty(iT)) Then
                StyIdxF1 = iT
                ' The label shows the style text from its fifth character on, so "ABCDRock" is
                ' shown as "Rock".
                FrmMain.DefInstance._LblStyle_0.Text = Mid(StyT, 5)
                Sect1StySele = StyT
                Exit For
            End If
        Next iT

        GlSectNo = 1
        StyIdx = LstSectIdx.Items.Item(1)
        StyT = LstStyles.Items.Item(StyIdx)
        For iT = 0 To SoStysLoaded - 1
            If (StyT = BngSty(iT)) Then
                StyIdxF2 = iT
                FrmMain.DefInstance._LblStyle_1.Text = Mid(StyT, 5)
                Sect2StySele = StyT
                Exit For
            End If
        Next iT

        GlSectNo = 2
        StyIdx = LstSectIdx.Items.Item(2)
        StyT = LstStyles.Items.Item(StyIdx)
        For iT = 0 To SoStysLoaded - 1
            If (StyT = BngSty(iT)) Then
                StyIdxF3 = iT
                FrmMain.DefInstance._LblStyle_2.Text = Mid(StyT, 5)
                Sect3StySele = StyT
                Exit For
            End If
        Next iT

        GlSectNo = 3
        StyIdx = LstSectIdx.Items.Item(3)
        StyT = LstStyles.Items.Item(StyIdx)
        For iT = 0 To SoStysLoaded - 1
            If (StyT = BngSty(iT)) Then
                StyIdxF4 = iT
                FrmMain.DefInstance._LblStyle_3.Text = Mid(StyT, 5)
                Sect4StySele = StyT
                Exit For
            End If
        Next iT

        GlSectNo = 4
        StyIdx = LstSectIdx.Items.Item(4)
        StyT = LstStyles.Items.Item(StyIdx)
        For iT = 0 To SoStysLoaded - 1
            If (StyT = BngSty(iT)) Then
                StyIdxF5 = iT
                FrmMain.DefInstance._LblStyle_4.Text = Mid(StyT, 5)
                Sect5StySele = StyT
                Exit For
            End If
        Next iT

        ' Only a real Ok click saves the five slots and indexes. Otherwise control jumps past the
        ' save to the exit, where GlSectNo is put back.
        If RealOkClick = True Then
            ' A changed slot is only detected once a five-row snapshot exists. Any slot that
            ' differs from the last applied one clears UserStyleLoad.
            If LstSectStylesOld.Items.Count > 4 Then
                tbOld = LstSectStylesOld.Items.Item(0)
                tbNew = LstSectStyles.Items.Item(0)
                If (tbOld <> tbNew) Then UserStyleLoad = ""

                tbOld = LstSectStylesOld.Items.Item(1)
                tbNew = LstSectStyles.Items.Item(1)
                If (tbOld <> tbNew) Then UserStyleLoad = ""

                tbOld = LstSectStylesOld.Items.Item(2)
                tbNew = LstSectStyles.Items.Item(2)
                If (tbOld <> tbNew) Then UserStyleLoad = ""

                tbOld = LstSectStylesOld.Items.Item(3)
                tbNew = LstSectStyles.Items.Item(3)
                If (tbOld <> tbNew) Then UserStyleLoad = ""

                tbOld = LstSectStylesOld.Items.Item(4)
                tbNew = LstSectStyles.Items.Item(4)
                If (tbOld <> tbNew) Then UserStyleLoad = ""
            End If
            SaveOldSlots()
        Else
            GoTo DoSectionOkClick_Exit
        End If

DoSectionOkClick_Exit:
        GlSectNo = GlSectNoOld
    End Sub

    ''' <summary>
    ''' Saves the five slots and indexes as the state that Cancel restores.
    ''' </summary>
    Sub SaveOldSlots()
        ' Clearing first keeps the snapshot at exactly five rows. Both live lists must already
        ' hold five rows.
        LstSectStylesOld.Items.Clear()
        LstSectStylesOld.Items.Add(LstSectStyles.Items.Item(0))
        LstSectStylesOld.Items.Add(LstSectStyles.Items.Item(1))
        LstSectStylesOld.Items.Add(LstSectStyles.Items.Item(2))
        LstSectStylesOld.Items.Add(LstSectStyles.Items.Item(3))
        LstSectStylesOld.Items.Add(LstSectStyles.Items.Item(4))

        LstSectIdxOld.Items.Clear()
        LstSectIdxOld.Items.Add(LstSectIdx.Items.Item(0))
        LstSectIdxOld.Items.Add(LstSectIdx.Items.Item(1))
        LstSectIdxOld.Items.Add(LstSectIdx.Items.Item(2))
        LstSectIdxOld.Items.Add(LstSectIdx.Items.Item(3))
        LstSectIdxOld.Items.Add(LstSectIdx.Items.Item(4))
    End Sub

    ''' <summary>
    ''' Applies and saves the slots, hides the form, then runs FrmMain's option handler for the
    ''' section in GlSectNo. DoSectionOkClick restores GlSectNo to its value before the apply, so
    ''' the section that was current is refreshed. Values outside 0 to 4 call no handler.
    ''' </summary>
    Sub CmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOk.Click

        DoSectionOkClick(True)
        Me.Hide()
        If GlSectNo = 0 Then
            FrmMain.DefInstance.OptSty1_CheckedChanged(FrmMain.DefInstance.OptSty1, New System.EventArgs())
        ElseIf GlSectNo = 1 Then
            FrmMain.DefInstance.OptSty2_CheckedChanged(FrmMain.DefInstance.OptSty2, New System.EventArgs())
        ElseIf GlSectNo = 2 Then
            FrmMain.DefInstance.OptSty3_CheckedChanged(FrmMain.DefInstance.OptSty3, New System.EventArgs())
        ElseIf GlSectNo = 3 Then
            FrmMain.DefInstance.OptSty4_CheckedChanged(FrmMain.DefInstance.OptSty4, New System.EventArgs())
        ElseIf GlSectNo = 4 Then
            FrmMain.DefInstance.OptSty5_CheckedChanged(FrmMain.DefInstance.OptSty5, New System.EventArgs())
        End If

    End Sub

    ''' <summary>
    ''' Hides the form and undoes unapplied edits. The check boxes are reset from StyMode as last
    ''' applied, with mode 0 setting _ChkGhQ8_0.
    ''' </summary>
    Private Sub CmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCancel.Click

        Me.Hide()
        If StyMode = 1 Then
            _ChkGhQ8_1.Checked = True
        ElseIf StyMode = 2 Then
            _ChkGhQ8_2.Checked = True
        ElseIf StyMode = 3 Then
            _ChkGhQ8_3.Checked = True
        Else
            _ChkGhQ8_0.Checked = True
        End If

        ' Before the first Ok no snapshot exists, so the slots are left as they are. Otherwise the
        ' snapshot must hold five rows.
        If LstSectStylesOld.Items.Count <= 0 Then Exit Sub
        If LstSectIdxOld.Items.Count <= 0 Then Exit Sub
        LstSectStyles.Items.Item(0) = LstSectStylesOld.Items.Item(0)
        LstSectStyles.Items.Item(1) = LstSectStylesOld.Items.Item(1)
        LstSectStyles.Items.Item(2) = LstSectStylesOld.Items.Item(2)
        LstSectStyles.Items.Item(3) = LstSectStylesOld.Items.Item(3)
        LstSectStyles.Items.Item(4) = LstSectStylesOld.Items.Item(4)

        LstSectIdx.Items.Item(0) = LstSectIdxOld.Items.Item(0)
        LstSectIdx.Items.Item(1) = LstSectIdxOld.Items.Item(1)
        LstSectIdx.Items.Item(2) = LstSectIdxOld.Items.Item(2)
        LstSectIdx.Items.Item(3) = LstSectIdxOld.Items.Item(3)
        LstSectIdx.Items.Item(4) = LstSectIdxOld.Items.Item(4)
    End Sub

    ''' <summary>
    ''' Every close request is cancelled (-1 converts to True), so the close box only leaves the
    ''' form in place and the DefInstance form is not lost.
    ''' </summary>
    Private Sub FrmSections_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim Cancel As Short = eventArgs.Cancel

        Cancel = -1
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub LstSectStyles_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles LstSectStyles.MouseUp
        ' MouseButtons.Left is &H100000, so dividing by it gives 1 for the left button and 2 for
        ' the right.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim nLastSel As Short = 0

        If Button <> 1 Then Exit Sub
        ' A left click on a slot moves focus to that slot's Get button, so slot 0 focuses
        ' CmdGetSty1 and slot 4 focuses CmdGetSty5.
        nLastSel = LstSectStyles.SelectedIndex
        If nLastSel = 0 Then
            CmdGetSty1.Focus()
        ElseIf nLastSel = 1 Then
            CmdGetSty2.Focus()
        ElseIf nLastSel = 2 Then
            CmdGetSty3.Focus()
        ElseIf nLastSel = 3 Then
            CmdGetSty4.Focus()
        ElseIf nLastSel = 4 Then
            CmdGetSty5.Focus()
        End If

    End Sub

    Private Sub LstStyles_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles LstStyles.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Integer division of KeyData by &H10000 leaves the modifier bits: Shift gives 1, Control
        ' 2 and Alt 4.
        Dim Shift As Short = eventArgs.KeyData \ &H10000

    End Sub

    Private Sub TxtFind_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TxtFind.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' Enter moves focus to the Find button and runs the same wrap-around search as clicking
        ' it.
        If KeyAscii = 13 Then
            On Error Resume Next
            CmdFind.Focus()
            On Error GoTo 0
            CmdFind_Click(CmdFind, New System.EventArgs())
        End If

        ' A NUL key character is marked handled so the text box does not take it.
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub
End Class
