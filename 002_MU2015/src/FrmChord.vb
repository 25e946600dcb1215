' Edits a per-measure chord list in a flex grid, where each data row holds a measure number, two
' chords, drum and instrument digits, a style digit and a ten-character comment. DoCmdLoad decodes
' the working data file DataName into the grid and into the hidden LstTemp lines. The key handlers
' edit cells and set CellChanged, so that MSFlexGrid1_LeaveCell can normalize chords when the
' cursor moves on. CmdAcceptList_Click encodes the grid back into DataName using the same rolling
' byte key. Copy and paste go through shared buffers (BngChords, BngDrumMs) filled in row-major
' order, the drum-pattern buttons rebuild the grid from LstTemp, and MsDataIsBusy is raised around
' bulk rewrites so the cell events ignore them.
Option Strict Off
Option Explicit On
Friend Class FrmChord
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Default instance returned by DefInstance; it is set either by the property getter or by the
    ''' constructor when this form is the start-up form.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As FrmChord
    ''' <summary>
    ''' True only while the DefInstance getter runs New, so the constructor knows it must register
    ''' itself as the default instance.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean

    Private Const StrStyMode As String = "0 1 2 3 4 5 6 7 8 9"

    ''' <summary>
    ''' Set to -1 by every edit made through keys or ClearMuFocusText; MSFlexGrid1_LeaveCell acts
    ''' only when it is nonzero and resets it to 0, and ClearMsData also resets it.
    ''' </summary>
    Private CellChanged As Short
    ''' <summary>
    ''' Number of chord columns held in BngChords by the last chord copy (1 or 2), or 0 when that
    ''' selection was not confined to the chord columns; PastChordsSel refuses any other value.
    ''' </summary>
    Private SoCotCopied As Short
    ''' <summary>
    ''' 1 after a drum or instrument copy, 0 otherwise; both copies fill the same BngDrumMs buffer,
    ''' so a drum copy can be pasted into the instrument column and the reverse.
    ''' </summary>
    Private SoDrMCopied As Short
    ''' <summary>
    ''' Guard flags read by the drum-pattern buttons: a nonzero entry makes CmdNDrum_Click (index
    ''' 0), CmdMDrum_Click (index 2) or CmdNormal_Click (index 3) return at once.
    ''' </summary>
    Dim DrLedOn(4) As Short

    ''' <summary>
    ''' Registers this instance as the default when DefInstance is building it, or when this form's
    ''' type declares the assembly entry point; the empty Catch swallows any failure while reading
    ''' EntryPoint.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                Try
                    'For the start-up form, the first instance created is the default instance.
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Creates a new form only when none exists or the previous one was disposed; because
    ''' FrmChord_Closing cancels every close, the same hidden form is normally reused along with its
    ''' grid contents.
    ''' </summary>
    Public Shared Property DefInstance() As FrmChord
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New FrmChord()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As FrmChord)
            m_vb6FormDefInstance = Value
        End Set
    End Property

    ''' <summary>
    ''' Converts a grid row and column into the flat row-major index used by get_TextArray and
    ''' set_TextArray: with 8 columns, row 2 column 3 gives 2*8+3 = 19. ToRnCIndex performs the
    ''' reverse split.
    ''' </summary>
    Public Function faIndex(ByVal Row As Short, ByVal Col As Short) As Integer
        ' Chuyen index thanh mang 1 Chieu 1 dong
        faIndex = Row * MSFlexGrid1.Cols + Col
    End Function
	
    ''' <summary>
    ''' Button and Shift follow the VB6 numbering (MouseButtons.Left \ &amp;H100000 = 1,
    ''' Keys.Control \ &amp;H10000 = 2) but are not used; the handler only returns keyboard focus to
    ''' the grid and ignores any error from Focus.
    ''' </summary>
    Private Sub CmdMDrum_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        On Error Resume Next
        MSFlexGrid1.Focus()
    End Sub
	
    ''' <summary>
    ''' Same focus return as CmdMDrum_MouseUp.
    ''' </summary>
    Private Sub CmdNDrum_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        On Error Resume Next
        MSFlexGrid1.Focus()
    End Sub
	
    ''' <summary>
    ''' Same focus return as CmdMDrum_MouseUp.
    ''' </summary>
    Private Sub CmdNormal_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        On Error Resume Next
        MSFlexGrid1.Focus()
    End Sub
	
    ''' <summary>
    ''' A click scrolls the clicked row into the visible band and refreshes the drum and instrument
    ''' mode labels, unless a bulk rewrite is in progress.
    ''' </summary>
    Public Sub MSFlexGrid1_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSFlexGrid1.ClickEvent
        If MsDataIsBusy Then Exit Sub
        MakeSelCellVisible()
    End Sub


    ''' <summary>
    ''' Handles the keys KeyPress does not receive: Backspace, Ctrl+Enter, Delete, Ctrl+C and
    ''' Ctrl+V, where Shift = 2 means the Control modifier. The measure-number column is read-only,
    ''' so every key is ignored there.
    ''' </summary>
    Private Sub MSFlexGrid1_KeyDownEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent) Handles MSFlexGrid1.KeyDownEvent
        Dim keyCode As Short = eventArgs.keyCode
        Dim Shift As Short = eventArgs.shift
        If MsDataIsBusy Then Exit Sub
        Dim NewStr As String
        Dim MRow, MCol As Short
        MRow = MSFlexGrid1.Row
        MCol = MSFlexGrid1.Col
        Dim MText As String
        Dim MyLen As Short
        MText = Trim(MSFlexGrid1.Text)
        MyLen = Len(MText)
        If MCol = MsCol Then Exit Sub

        If keyCode = System.Windows.Forms.Keys.Back And Shift = 0 Then
            If MyLen > 0 Then
                ' Backspace drops the last character of the trimmed text, only in the two chord
                ' columns and the comment column; "C#m7" becomes "C#m". The comment column skips
                ' the row check, while a chord cell in row ListMsCnt is left unchanged.
                If (MCol = H1Col Or MCol = H2Col Or MCol = TxCol) Then
                    If MCol = TxCol Then GoTo SkipCheck1
                    If MRow = ListMsCnt Then GoTo L0
SkipCheck1:
                    If MyLen > 1 Then
                        NewStr = Microsoft.VisualBasic.Left(MText, MyLen - 1)
                    Else
                        NewStr = ""
                    End If
                    MSFlexGrid1.Text = NewStr
                    CellChanged = -1
                End If
            End If
        ElseIf keyCode = System.Windows.Forms.Keys.Enter And Shift = 2 Then
            ' Ctrl+Enter
            If (MCol = DrCol Or MCol = InCol Or MCol = StCol) Then
                ' Ctrl+Enter on a drum, instrument or style cell opens the drum wizard; row 0 is
                ' the header and never opens one.
                If MRow > 0 Then
                    DoDrumWizard(MRow, MCol)
                End If
                GoTo L0
            ElseIf MCol = H1Col Then
                ' On a chord column Ctrl+Enter opens the chord wizard for that column, and the
                ' wizard routine itself skips rows at or past ListMsCnt.
                If MRow > 0 Then
                    DoChord1Wizard(MRow)
                End If
                GoTo L0
            ElseIf MCol = H2Col Then
                If MRow > 0 Then
                    DoChord2Wizard(MRow)
                End If
                GoTo L0
            End If
        ElseIf keyCode = System.Windows.Forms.Keys.Delete And Shift = 0 Then
            ' Delete uses the same per-column clearing rules as Space in KeyPress.
            ClearMuFocusText()
        ElseIf keyCode = System.Windows.Forms.Keys.C And Shift = 2 Then
            ' Ctrl+C
            If MCol = DrCol Then
                ' Ctrl+C picks the copy routine by the column holding the cursor; each routine
                ' then checks that the whole selection lies in its allowed columns.
                CopyDrumMsSel()
            ElseIf MCol = InCol Then
                CopyInstMsSel()
            ElseIf MCol = H1Col Or MCol = H2Col Then
                CopyChordsSel()
            End If
        ElseIf keyCode = System.Windows.Forms.Keys.V And Shift = 2 Then
            ' Ctrl+V
            If (MCol = H1Col Or MCol = H2Col) Then
                ' Ctrl+V pastes from the buffer filled by the last matching copy, starting at the
                ' cursor cell.
                PastChordsSel()
            ElseIf MCol = DrCol Then
                PastDrumMsSel()
            ElseIf MCol = InCol Then
                PastInstMsSel()
            End If
        End If
L0:
    End Sub
	
    ''' <summary>
    ''' Types characters into the current cell by replacing or appending its text, because the grid
    ''' has no in-place editor. Every accepted key sets CellChanged, so the next LeaveCell marks the
    ''' list as changed and normalizes chords.
    ''' </summary>
    Private Sub MSFlexGrid1_KeyPressEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles MSFlexGrid1.KeyPressEvent
        If MsDataIsBusy Then Exit Sub
        Dim keyAscii As Short = eventArgs.keyAscii
        Dim MyChar As String
        Dim Pos1 As Integer
        Dim MCol As Short
        MCol = MSFlexGrid1.Col
        If MCol = MsCol Then Exit Sub
        keyAscii = eventArgs.keyAscii
        ' Enter commits the cell at once by calling the LeaveCell handler directly.
        If keyAscii = 13 Then
            MSFlexGrid1_LeaveCell(MSFlexGrid1, New System.EventArgs())
            Exit Sub
        End If

        Dim NewStr As String
        Dim MRow, ListLen As Short
        Dim MText As String
        Dim MyLen As Short
        MRow = MSFlexGrid1.Row
        ' Index of the last grid row; style and chord cells in this row refuse typing.
        ListLen = MSFlexGrid1.Rows - 1

        ' Space clears the cell using ClearMuFocusText's rules instead of inserting a blank.
        If keyAscii = 32 Then
            ClearMuFocusText()
        ElseIf (MCol = DrCol Or MCol = InCol) Then
            ' Drum and instrument cells hold one character: a key found in MUDrumMChs replaces the
            ' whole cell and the mode labels refresh at once, while any other key is dropped.
            MyChar = Chr(keyAscii)
            Pos1 = InStr(1, MUDrumMChs, MyChar)
            If Pos1 < 1 Then GoTo L0
            MSFlexGrid1.Text = MyChar
            CellChanged = -1
            DisplayDrMode()
        ElseIf MCol = StCol Then
            If MRow <> ListLen Then
                ' A style cell accepts one character from MUStyleChs, which replaces the cell.
                MyChar = Chr(keyAscii)
                Pos1 = InStr(1, MUStyleChs, MyChar)
                If Pos1 < 1 Then GoTo L0
                MSFlexGrid1.Text = MyChar
                CellChanged = -1
            End If
        Else
            ' Comment and chord cells append text up to BngColWidth for the column, for example 10
            ' characters for the comment or 5 for a chord; once a cell is full, further keys are
            ' dropped.
            MText = Trim(MSFlexGrid1.Text)
            MyLen = Len(MText)
            If MyLen >= BngColWidth(MCol) Then GoTo L0

            If MCol = TxCol Then
                ' Comments
                Select Case keyAscii
                    ' These control codes are dropped so they never land in the comment as
                    ' characters.
                    Case 3, 8, 10, 22, 27
                        ' 3-Ctrl+C, 22-Ctrl+V, 10-Ctrl+Enter,
                        ' 27-Esc, 8-Back
                    Case Else
                        NewStr = MText & Chr(keyAscii)
                        MSFlexGrid1.Text = NewStr
                        CellChanged = -1
                End Select
            Else
                ' MCol = 2,3
                If MRow = ListLen Then GoTo L0
                ' Unshifted '3' and '=' become '#' and '+', so sharps and added notes can be typed
                ' without Shift; the result must still appear in MUChordChs.
                If eventArgs.keyAscii = 51 Then
                    ' #
                    keyAscii = 35
                ElseIf eventArgs.keyAscii = 61 Then
                    ' +
                    keyAscii = 43
                End If
                MyChar = Chr(keyAscii)
                Pos1 = InStr(1, MUChordChs, MyChar)
                If Pos1 < 1 Then GoTo L0

                ' Chord text is only appended here; ToMuChord checks and normalizes it when the
                ' cell is left.
                NewStr = MText & MyChar
                MSFlexGrid1.Text = NewStr
                CellChanged = -1
            End If
        End If
L0:
    End Sub
	
    ''' <summary>
    ''' Writes the column captions into row 0 by moving the grid cursor cell by cell, then leaves
    ''' the cursor on row 1 in the measure-number column. ClearMsData relies on this after Clear has
    ''' erased the header.
    ''' </summary>
    Private Sub GridWriteHeader()
        With MSFlexGrid1
            .Row = 0
            .Col = MsCol
            .Text = "MsNo"
            .Col = H1Col
            .Text = "Chord1"
            .Col = H2Col
            .Text = "Chord2"
            .Col = DrCol
            .Text = "Drum"
            .Col = InCol
            .Text = "Inst"
            .Col = StCol
            .Text = "Sty"
            .Col = TxCol
            .CellAlignment = 4
            .Text = "Comments"
            .Row = 1
            .Col = MsCol
        End With
    End Sub
	
    ''' <summary>
    ''' Copies the selected chord cells into BngChords in row-major order, recording the count in
    ''' ChordCnt and the column width in SoCotCopied. Row/RowSel and Col/ColSel are ordered first
    ''' because a selection can be dragged in either direction. A selection touching any column
    ''' outside the two chord columns copies nothing and leaves SoCotCopied at 0.
    ''' </summary>
    Private Sub CopyChordsSel()
        Dim Col1st, Col2nd As Short
        Dim Row1st, Row2nd As Short
        Dim Temp, ColOne, ColLast, RowOne, RowLast As Short
        With MSFlexGrid1
            Row1st = .Row
            Row2nd = .RowSel
            If Row1st < Row2nd Then
                RowOne = Row1st
                RowLast = Row2nd
            Else
                RowOne = Row2nd
                RowLast = Row1st
            End If

            Col1st = .Col
            Col2nd = .ColSel
            If Col1st < Col2nd Then
                ColOne = Col1st
                ColLast = Col2nd
            Else
                ColOne = Col2nd
                ColLast = Col1st
            End If
        End With

        ChordCnt = 0
        SoCotCopied = 0
        If ColOne < H1Col Or ColLast > H2Col Then Exit Sub

        ' Width of the copy, 1 for a single chord column and 2 for both; PastChordsSel uses it to
        ' decide which columns receive values.
        SoCotCopied = ColLast - ColOne + 1
        For Row1st = RowOne To RowLast
            For Col1st = ColOne To ColLast
                If Col1st > MsCol And Col1st < DrCol Then
                    BngChords(ChordCnt) = MSFlexGrid1.get_TextArray(faIndex(Row1st, Col1st))
                    ' ChordCnt stops growing at 511, so writes never go past index 511 of
                    ' BngChords.
                    If ChordCnt < 511 Then
                        ChordCnt = ChordCnt + 1
                    Else
                        Exit For
                    End If
                End If
            Next Col1st
        Next Row1st
    End Sub
	
    ''' <summary>
    ''' Same ordering and buffer logic as CopyChordsSel, but only a selection confined to the drum
    ''' column is accepted; values go to BngDrumMs and DrumMCnt, and SoDrMCopied becomes 1.
    ''' </summary>
    Private Sub CopyDrumMsSel()
        Dim Col1st, Col2nd As Short
        Dim Row1st, Row2nd As Short
        Dim Temp, ColOne, ColLast, RowOne, RowLast As Short
        With MSFlexGrid1
            Row1st = .Row
            Row2nd = .RowSel
            If Row1st < Row2nd Then
                RowOne = Row1st
                RowLast = Row2nd
            Else
                RowOne = Row2nd
                RowLast = Row1st
            End If

            Col1st = .Col
            Col2nd = .ColSel
            If Col1st < Col2nd Then
                ColOne = Col1st
                ColLast = Col2nd
            Else
                ColOne = Col2nd
                ColLast = Col1st
            End If
        End With

        DrumMCnt = 0
        SoDrMCopied = 0
        If ColOne < DrCol Or ColLast > DrCol Then Exit Sub

        SoDrMCopied = 1
        For Row1st = RowOne To RowLast
            For Col1st = ColOne To ColLast
                If Col1st = DrCol Then
                    BngDrumMs(DrumMCnt) = MSFlexGrid1.get_TextArray(faIndex(Row1st, Col1st))
                    If DrumMCnt < 511 Then
                        DrumMCnt = DrumMCnt + 1
                    Else
                        Exit For
                    End If
                End If
            Next Col1st
        Next Row1st
    End Sub
	
    ''' <summary>
    ''' Same as CopyDrumMsSel for the instrument column, filling the same BngDrumMs and DrumMCnt, so
    ''' the most recent drum or instrument copy replaces the other.
    ''' </summary>
    Private Sub CopyInstMsSel()
        Dim Col1st, Col2nd As Short
        Dim Row1st, Row2nd As Short
        Dim Temp, ColOne, ColLast, RowOne, RowLast As Short
        With MSFlexGrid1
            Row1st = .Row
            Row2nd = .RowSel
            If Row1st < Row2nd Then
                RowOne = Row1st
                RowLast = Row2nd
            Else
                RowOne = Row2nd
                RowLast = Row1st
            End If

            Col1st = .Col
            Col2nd = .ColSel
            If Col1st < Col2nd Then
                ColOne = Col1st
                ColLast = Col2nd
            Else
                ColOne = Col2nd
                ColLast = Col1st
            End If
        End With

        DrumMCnt = 0
        SoDrMCopied = 0
        If ColOne < InCol Or ColLast > InCol Then Exit Sub

        SoDrMCopied = 1
        For Row1st = RowOne To RowLast
            For Col1st = ColOne To ColLast
                If Col1st = InCol Then
                    BngDrumMs(DrumMCnt) = MSFlexGrid1.get_TextArray(faIndex(Row1st, Col1st))
                    If DrumMCnt < 511 Then
                        DrumMCnt = DrumMCnt + 1
                    Else
                        Exit For
                    End If
                End If
            Next Col1st
        Next Row1st
    End Sub
	
    ''' <summary>
    ''' Pastes BngChords starting at the cursor by walking the flat cell index forward one cell at a
    ''' time and writing only into chord cells, so values land in row-major order over the following
    ''' rows. With a one-column copy, only the cursor's column receives values; with two columns,
    ''' both chord columns do. The walk ends when the buffer is used up or the last grid row is
    ''' reached, and nothing happens when the cursor is outside the chord columns.
    ''' </summary>
    Private Sub PastChordsSel()
        Dim MIndex, MCol, Kq1, KqR1, KqC1 As Short
        Dim cIndex, S0, S1, OKm1, SoM, SoC As Integer
        Dim MRow, RcOk, LstRow, cRow, TakesValue As Short
        If ChordCnt = 0 Then Exit Sub
        If SoCotCopied <> 1 And SoCotCopied <> 2 Then Exit Sub
        MRow = MSFlexGrid1.Row
        MCol = MSFlexGrid1.Col
        If MCol < H1Col Or MCol > H2Col Then Exit Sub
        OKm1 = faIndex(MRow, MCol)
        LstRow = MSFlexGrid1.Rows - 1
        RcOk = 0
        SoC = 0
        SoM = 0
        While True
            ' If the grid had 8 columns with chords in columns 2 and 3, a two-column paste at row
            ' 3 column 2 would write indices 26, 27, 34, 35 and so on, passing over the other six
            ' cells of each row.
            cIndex = OKm1 + SoC
            Kq1 = ToRnCIndex(cIndex, KqR1, KqC1)
            If Not Kq1 Then Exit While
            ' KqR1: So Dong,KqC: So May
            If KqR1 > 0 And KqR1 < LstRow Then
                If KqC1 = H1Col Or KqC1 = H2Col Then
                    If SoCotCopied = 1 Then
                        If KqC1 = MCol Then
                            TakesValue = -1
                        Else
                            TakesValue = 0
                        End If
                    Else
                        TakesValue = -1
                    End If
                    If TakesValue Then
                        MSFlexGrid1.set_TextArray(cIndex, BngChords(SoM))
                        RcOk = -1
                        If SoM < ChordCnt - 1 Then
                            SoM = SoM + 1
                        Else
                            Exit While
                        End If
                    End If
                End If
            Else
                Exit While
            End If
            SoC = SoC + 1
        End While
        ' Any write turns the grid text to ListChangedColor, the same marking that edits and
        ' LeaveCell apply.
        If RcOk Then MSFlexGrid1.ForeColor = System.Drawing.ColorTranslator.FromOle(ListChangedColor)
    End Sub
	
    ''' <summary>
    ''' Pastes BngDrumMs down the drum column from the cursor, one value per row, using the same
    ''' forward walk as PastChordsSel; unlike chord pastes, the last grid row can receive a value.
    ''' </summary>
    Private Sub PastDrumMsSel()
        Dim MIndex, MCol, Kq1, KqR1, KqC1 As Short
        Dim cIndex, S0, S1, OKm1, SoM, SoC As Integer
        Dim MRow, RcOk, LstRow, cRow, TakesValue As Short
        If DrumMCnt = 0 Then Exit Sub
        If SoDrMCopied <> 1 Then Exit Sub
        MRow = MSFlexGrid1.Row
        MCol = MSFlexGrid1.Col
        If MCol <> DrCol Then Exit Sub
        OKm1 = faIndex(MRow, MCol)
        LstRow = MSFlexGrid1.Rows - 1
        RcOk = 0
        SoC = 0
        SoM = 0
        While True
            cIndex = OKm1 + SoC
            Kq1 = ToRnCIndex(cIndex, KqR1, KqC1)
            If Not Kq1 Then Exit While
            ' KqR1: So Dong,KqC: So May
            If KqR1 > 0 And KqR1 <= LstRow Then
                If KqC1 = DrCol Then
                    MSFlexGrid1.set_TextArray(cIndex, BngDrumMs(SoM))
                    RcOk = -1
                    If SoM < DrumMCnt - 1 Then
                        SoM = SoM + 1
                    Else
                        Exit While
                    End If
                End If
            Else
                Exit While
            End If
            SoC = SoC + 1
        End While
        If RcOk Then MSFlexGrid1.ForeColor = System.Drawing.ColorTranslator.FromOle(ListChangedColor)
    End Sub
	
    ''' <summary>
    ''' Same as PastDrumMsSel for the instrument column, taking whatever the last drum or instrument
    ''' copy left in BngDrumMs.
    ''' </summary>
    Private Sub PastInstMsSel()
        Dim MIndex, MCol, Kq1, KqR1, KqC1 As Short
        Dim cIndex, S0, S1, OKm1, SoM, SoC As Integer
        Dim MRow, RcOk, LstRow, cRow, TakesValue As Short
        If DrumMCnt = 0 Then Exit Sub
        If SoDrMCopied <> 1 Then Exit Sub
        MRow = MSFlexGrid1.Row
        MCol = MSFlexGrid1.Col
        If MCol <> InCol Then Exit Sub
        OKm1 = faIndex(MRow, MCol)
        LstRow = MSFlexGrid1.Rows - 1
        RcOk = 0
        SoC = 0
        SoM = 0
        While True
            cIndex = OKm1 + SoC
            Kq1 = ToRnCIndex(cIndex, KqR1, KqC1)
            If Not Kq1 Then Exit While
            ' KqR1: So Dong,KqC: So May
            If KqR1 > 0 And KqR1 <= LstRow Then
                If KqC1 = InCol Then
                    MSFlexGrid1.set_TextArray(cIndex, BngDrumMs(SoM))
                    RcOk = -1
                    If SoM < DrumMCnt - 1 Then
                        SoM = SoM + 1
                    Else
                        Exit While
                    End If
                End If
            Else
                Exit While
            End If
            SoC = SoC + 1
        End While
        If RcOk Then MSFlexGrid1.ForeColor = System.Drawing.ColorTranslator.FromOle(ListChangedColor)
    End Sub

    ''' <summary>
    ''' Splits a flat TextArray index into row (KqR) and column (KqC) and returns -1; when the grid
    ''' has no columns it zeroes both outputs and returns 0 instead of dividing by zero. With 8
    ''' columns, 19 gives row 2, column 3.
    ''' </summary>
    Private Function ToRnCIndex(ByVal pIndex As Integer, ByRef KqR As Short, ByRef KqC As Short) As Short
        Dim SoCot As Short = MSFlexGrid1.Cols
        If SoCot <= 0 Then
            KqR = 0
            KqC = 0
            ToRnCIndex = 0
        Else
            KqR = pIndex \ SoCot
            KqC = pIndex Mod SoCot
            ToRnCIndex = -1
        End If
    End Function

    ' pIndex:TextArray(pIndex)
    Private Function ToRowNum(ByVal pIndex As Integer) As Short
        ' Integer division by the column count gives the row; 0 is returned when there are no
        ' columns, so no division by zero occurs.
        Dim SoCot As Short
        Dim Kqua As Short
        SoCot = MSFlexGrid1.Cols
        If SoCot <= 0 Then
            Kqua = 0
        Else
            Kqua = pIndex \ SoCot
        End If
        ToRowNum = Kqua
    End Function

    ' pIndex:TextArray(pIndex)
    Private Function ToColNum(ByVal pIndex As Integer) As Short
        ' The remainder after dividing by the column count is the column; with 8 columns, 19 gives
        ' column 3.
        Dim SoCot As Short
        Dim Kqua As Short
        SoCot = MSFlexGrid1.Cols
        If SoCot <= 0 Then
            Kqua = 0
        Else
            Kqua = pIndex Mod SoCot
        End If
        ToColNum = Kqua
    End Function
	
    ''' <summary>
    ''' Clears the cursor cell by per-column rules. The measure number is never cleared, and drum
    ''' and instrument cells are reset to "0" rather than emptied. The style cell of row 1 and the
    ''' chord and style cells of the last row are left alone, and every other cell becomes empty.
    ''' </summary>
    Private Sub ClearMuFocusText()
        Dim MRow, MCol, LstRow As Short
        MRow = MSFlexGrid1.Row
        MCol = MSFlexGrid1.Col
        LstRow = MSFlexGrid1.Rows - 1

        If MCol = MsCol Then
            ' So May khong cho xoa
        ElseIf MCol = DrCol Then
            ' Drum and instrument cells always hold a digit, so clearing writes "0" and refreshes
            ' the mode labels.
            MSFlexGrid1.Text = "0"
            CellChanged = -1
            DisplayDrMode()
        ElseIf MCol = InCol Then
            MSFlexGrid1.Text = "0"
            CellChanged = -1
            DisplayDrMode()
        Else
            ' Row 1 must keep a style value, because CmdAcceptData_Click refuses to accept an
            ' empty one.
            If MCol = StCol And MRow = 1 Then
                GoTo L0
            ElseIf MRow = LstRow Then
                If (MCol = H1Col Or MCol = H2Col) Then GoTo L0
                If MCol = StCol Then GoTo L0
            End If
            MSFlexGrid1.Text = ""
            CellChanged = -1
        End If
L0:
    End Sub

    ''' <summary>
    ''' Loads DataName into the grid, LstTemp and the main form's LstHa, returning -1 on success and
    ''' 0 on failure. Each byte is decoded by subtracting a rolling key, and characters are gathered
    ''' until ';'; every complete record must be exactly 35 characters long. A nonzero NoCode first
    ''' sets MyVmCode to 53 so the key matches what CmdAcceptList_Click writes, while 0 keeps
    ''' whatever MyVmCode currently holds.
    ''' </summary>
    Public Function DoCmdLoad(ByVal NoCode As Short) As Short
        Dim TriKiem0 As String = ""
        Dim BngChord1, LstStr, GridStr As String
        Dim MyStr, TriKiem, DrNum0, DrLed3, DrNum, ChPart, Chord1, Chord2, InMode, ChComment As String
        Dim ByteNo, Bytes1, FileNum, SttLine, FirstLine, TriKiem1, kq, LoadErr As Short
        Dim SttPos, SoByte1 As Integer
        ' Runs the main form's CmdTestOut handler first, when Testing is on and that button is
        ' enabled.
        If Testing And FrmMain.DefInstance.CmdTestOut.Enabled Then
            FrmMain.DefInstance.CmdTestOut_Click(FrmMain.DefInstance.CmdTestOut, New System.EventArgs())
        End If
        OutPutOk = 0
        ListMsCnt = 0
        FrmMain.DefInstance.LblTotalMCnt.Text = "000"
        ' The grid stays hidden while rows are added and is shown again on every exit path below.
        MSFlexGrid1.Visible = False
        ClearMsData()
        LstTemp.Items.Clear()
        FrmMain.DefInstance.LstHa.Items.Clear()
        ' The main form's list is emptied and its text colour reset to OLE colour 0 before
        ' loading.
        FrmMain.DefInstance.LstHa.ForeColor = System.Drawing.ColorTranslator.FromOle(0)

        ByteNo = 1
        LoadErr = 0
        If NoCode <> 0 Then MyVmCode = 53 ' giai ma
        FileNum = FreeFile()
        FileOpen(FileNum, DataName, OpenMode.Binary, OpenAccess.Read, OpenShare.LockWrite)
        ' aco ~ (Auto Chrod)
        BngChord1 = " "
        MyStr = ""
        SttLine = 0
        SttPos = 1
        FirstLine = -1
        While Not EOF(FileNum)
            BngChord1 = "1"
            FileGet(FileNum, BngChord1, SttPos, False)
            SttPos = SttPos + 1
            ' Key for each byte: ByteNo starts at 1 and grows by 3 before every byte, so with
            ' MyVmCode 53 the first byte uses (53+4) mod 256 = 57 and the second uses 60; a
            ' negative difference wraps by adding 256.
            ByteNo = ByteNo + 3
            TriKiem1 = MyVmCode + ByteNo
            TriKiem1 = TriKiem1 Mod &H100
            kq = Asc(BngChord1) - TriKiem1
            If kq < 0 Then kq = kq + &H100
            MyStr = MyStr & Chr(kq)
            ' A ';' ends a record. Its 35 characters hold the zero-based measure number at 1-3,
            ' drum digit at 5, chord1 at 7-11, mode digit at 13, chord2 at 15-19, instrument digit
            ' at 21, style digit at 23, comment at 25-34 and the ';' at 35, with ':' at 4, 6, 12,
            ' 14, 20, 22 and 24, as CmdAcceptList_Click writes it.
            If kq = 59 Then ' ; = End of Line
                SoByte1 = Len(MyStr)
                If SoByte1 = 35 Then
                    TriKiem = Mid(MyStr, 1, 3) ' so thu tu
                    If Len(TriKiem) < 3 Or Not IsNumeric(TriKiem) Then
                        LoadErr = -1
                        Exit While
                    End If
                    ' The stored number is zero-based, so "000" is shown as "001"; a number that
                    ' is short or not numeric aborts the whole load.
                    Bytes1 = CShort(TriKiem) + 1
                    TriKiem = Format(Bytes1, "000")
                    DrNum0 = Mid(MyStr, 5, 1)
                    ' The mode digit is kept per record in BngMode1 and written back unchanged by
                    ' CmdAcceptList_Click; it does not appear in the grid.
                    DrLed3 = Mid(MyStr, 13, 1)
                    If Len(DrLed3) > 0 Then
                        BngMode1(SttLine) = DrLed3
                    Else
                        BngMode1(SttLine) = "0"
                    End If

                    DrNum = Mid(MyStr, 21, 1)

                    ChPart = Mid(MyStr, 7, 5)
                    ' Chord fields are stored in ToMyForm's five-slot form, with '.' marking empty
                    ' slots; ToStdr turns "G..7." into "G7   ".
                    Chord1 = ToStdr(ChPart, 5)

                    ChPart = Mid(MyStr, 15, 5)
                    Chord2 = ToStdr(ChPart, 5)

                    InMode = Mid(MyStr, 23, 1)
                    ' A stored style of "0" means none and is shown as a space;
                    ' CmdAcceptList_Click writes "0" back when the style cell is blank.
                    If InMode = "0" Then InMode = " "
                    ChComment = Mid(MyStr, 25, 10)

                    ' List line positions are number 1-3, chord1 6-10, chord2 13-17, drum 20,
                    ' instrument 24, style 28 and comment 29-38; the drum-pattern buttons later
                    ' read these lines back by position.
                    LstStr = TriKiem & "  " & Chord1 & "  " & Chord2 & _
                            "  " & DrNum0 & "   " & DrNum & "   " & InMode & ChComment
                    ' The grid row string begins with a tab, so column 0 stays empty and the seven
                    ' fields fill the next columns in order.
                    GridStr = vbTab & TriKiem & vbTab & Chord1 & vbTab & Chord2 & _
                                vbTab & DrNum0 & vbTab & DrNum & vbTab & InMode & vbTab & ChComment
                    ' ClearMsData leaves one empty data row, so the first record is written into
                    ' row 1 and every later record is appended with AddItem.
                    If FirstLine Then
                        FirstLine = 0
                        With MSFlexGrid1
                            .set_TextArray(faIndex(1, MsCol), TriKiem)
                            .set_TextArray(faIndex(1, H1Col), Chord1)
                            .set_TextArray(faIndex(1, H2Col), Chord2)
                            .set_TextArray(faIndex(1, DrCol), DrNum0)
                            .set_TextArray(faIndex(1, InCol), DrNum)
                            .set_TextArray(faIndex(1, StCol), InMode)
                            .set_TextArray(faIndex(1, TxCol), ChComment)
                        End With
                    Else
                        With MSFlexGrid1
                            .AddItem(GridStr)
                        End With
                    End If
                    LstTemp.Items.Insert(SttLine, LstStr)
                    ' LstHa receives only the first 16 characters: the measure number, chord1 and
                    ' the first four characters of chord2.
                    FrmMain.DefInstance.LstHa.Items.Insert(SttLine, Microsoft.VisualBasic.Left(LstStr, 16))
                    SttLine = SttLine + 1
                    TriKiem0 = MyStr
                    MyStr = ""
                Else
                    ' A record that is not exactly 35 characters stops the load; the message shows
                    ' the bad text, the previous good record and the byte position.
                    MsgBox("Error found: <" & MyStr & ">, Len =" & Str(SoByte1) & ", line No " & SttLine & ", last <" & TriKiem0 & ">, ByteNo = " & SttPos, MsgBoxStyle.Critical)
                    LoadErr = -1
                    Exit While
                End If
            End If
            ' ByteNo is reduced below 256 after each byte; CmdAcceptList_Click applies the same
            ' reduction, so both sides produce the same key sequence.
            ByteNo = ByteNo Mod &H100
            ' Reading stops after GlMaxMsCnt records, even if more bytes remain.
            If SttLine >= GlMaxMsCnt Then Exit While
        End While
        ListMsCnt = SttLine
        FileClose(FileNum)
        ' On a decode error, everything loaded so far is discarded.
        If LoadErr Then
            ClearMsData()
            LstTemp.Items.Clear()
            DoCmdLoad = 0
            MSFlexGrid1.Visible = True
            Exit Function
        End If
        FrmMain.DefInstance.LblTotalMCnt.Text = Format(ListMsCnt, "000")
        ' Measure counts from 1 to 256 are accepted. When the chords were not made automatically,
        ' the count must equal SoMeasures, and a mismatch zeroes ListMsCnt so the check below
        ' rejects the load. When they were, SoMeasures is taken from the file.
        If ListMsCnt > 0 And ListMsCnt <= 256 Then
            If AutoMakeChord Then
                SoMeasures = ListMsCnt
            Else
                If ListMsCnt <> SoMeasures Then
                    ListMsCnt = 0
                End If
            End If
            MSFlexGrid1.Row = 1
            MSFlexGrid1.Col = MsCol
            FrmMain.DefInstance.LstHa.SelectedIndex = 0
        End If

        If ListMsCnt <= 0 Or ListMsCnt > 256 Then
            ClearMsData()
            LstTemp.Items.Clear()
            DoCmdLoad = 0
            MSFlexGrid1.Visible = True
            MsgBox("Error: Invalid number of measures.", MsgBoxStyle.Critical)
        Else
            ' After a fresh load, the button for saving a user file stays disabled until the list
            ' has been accepted again.
            CmdSaveUsr.Enabled = False
            DoCmdLoad = -1
            MSFlexGrid1.Visible = True
        End If
    End Function

    Private Sub CmdBrowseUsr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdBrowseUsr.Click
        ' khong nen xu ly o day
    End Sub

    ''' <summary>
    ''' Writes each data row as a '|'-separated line to ChordList.txt, a path relative to the
    ''' current directory, padding both chords to five characters. MsDataIsBusy is held during the
    ''' loop so the cell events ignore it. Any file error jumps to L0, which closes the file and
    ''' reports the failure.
    ''' </summary>
    Private Sub CmdExport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdExport.Click
        Dim RowCnt As Short = MSFlexGrid1.Rows
        If RowCnt < 2 Then Exit Sub
        On Error GoTo L0
        Dim MsLine, MRow1 As Short
        Dim FileNum As Short = FreeFile()
        FileOpen(FileNum, "ChordList.txt", OpenMode.Output)
        MsDataIsBusy = True
        For MRow1 = 1 To RowCnt - 1
            Dim MsNum As String
            Dim Chord1, Chord2 As String
            Dim DrNum0, DrNum, InMode As String
            Dim ChComment As String
            Dim MyLine As String
            With MSFlexGrid1
                MsNum = .get_TextArray(faIndex(MRow1, MsCol))
                Chord1 = .get_TextArray(faIndex(MRow1, H1Col))
                Chord2 = .get_TextArray(faIndex(MRow1, H2Col))
                DrNum0 = .get_TextArray(faIndex(MRow1, DrCol))
                DrNum = .get_TextArray(faIndex(MRow1, InCol))
                InMode = .get_TextArray(faIndex(MRow1, StCol))
                ChComment = .get_TextArray(faIndex(MRow1, TxCol))
            End With
            While Len(Chord1) < 5
                Chord1 = Chord1 & " "
            End While
            While Len(Chord2) < 5
                Chord2 = Chord2 & " "
            End While
            ' A row with number 001, chords "C" and "G7", drum 0, instrument 5, style 1 and
            ' comment "intro" becomes "001|C    |G7   |0|5|1|intro".
            MyLine = MsNum & "|" & Chord1 & "|" & Chord2 & "|" & DrNum0 & "|" & DrNum & _
                     "|" & InMode & "|" & ChComment
            PrintLine(FileNum, MyLine)
        Next MRow1
        FileClose(FileNum)
        On Error GoTo 0
        MsDataIsBusy = False
        MsgBox("Chord list exported to the file named ChordList.txt", MsgBoxStyle.Information)
        MSFlexGrid1.Refresh()
        Exit Sub
L0:
        FileClose(FileNum)
        On Error GoTo 0
        MsDataIsBusy = False
        MsgBox("Cannot export chord list to the file ChordList.txt", MsgBoxStyle.Critical)
        MSFlexGrid1.Refresh()
    End Sub

    ''' <summary>
    ''' Hides rather than closes, so the grid contents survive, and sets NeedToHideFrmChord to -1.
    ''' </summary>
    Private Sub CmdHide_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdHide.Click
        NeedToHideFrmChord = -1
        DefInstance.Hide()
    End Sub

    ''' <summary>
    ''' Loads the user chord file named in TxtUsrList by copying it over DataName and decoding it
    ''' from there with DoCmdLoad(-1), which forces the fixed key. A name containing no '.' gets
    ''' ChordExt appended. When decoding fails, the main form's player, list and count are reset and
    ''' this form is closed, which FrmChord_Closing turns into a hide. A copy error jumps to L0 with
    ''' a message.
    ''' </summary>
    Private Sub CmdLoadUsr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdLoadUsr.Click
        Dim LenCh, kq As Short
        Dim k As Short
        Dim TriKiem, TriKiem1 As String
        TriKiem = TxtUsrList.Text
        LenCh = Len(TriKiem)
        If LenCh = 0 Then
            TriKiem = "No Path Name to load Chord Data File *.chd" & vbLf
            TriKiem = TriKiem & "Please, click <Browse> to find a file name to load."
            MsgBox(TriKiem, MsgBoxStyle.Information)
            MSFlexGrid1.Refresh()
            MsDataIsBusy = False
            Exit Sub
        End If
        TriKiem1 = ""
        For k = 1 To LenCh
            If Mid(TriKiem, k, 1) = "." Then
                TriKiem1 = Microsoft.VisualBasic.Right(TriKiem, 4)
                Exit For
            End If
        Next k
        LenCh = Len(TriKiem1)
        If LenCh Then
            TriKiem1 = LCase(TriKiem1)
        Else
            TriKiem = TriKiem & ChordExt
        End If
        On Error GoTo L0
        FileCopy(TriKiem, DataName)
        ' AutoMakeChord = 0 makes DoCmdLoad require that the file's measure count equal
        ' SoMeasures.
        AutoMakeChord = 0
        MsDataIsBusy = True
        MUsLoaded = 0
        kq = DoCmdLoad(-1)
        If kq Then
            MSFlexGrid1.ForeColor = System.Drawing.ColorTranslator.FromOle(ListChangedColor)
            CmdSaveUsr.Enabled = False
        Else
            Ok2 = 0
            FrmMain.DefInstance.MMControl1.Command = "Close"
            FrmMain.DefInstance.SwOfPlLed()
            FrmMain.DefInstance.LstHa.Items.Clear()
            FrmMain.DefInstance.LstHa.ForeColor = System.Drawing.ColorTranslator.FromOle(0)
            FrmMain.DefInstance.LblTotalMCnt.Text = "000"
            TriKiem = "The Chord Data is invalid or not applicable for this song." & vbLf
            TriKiem = TriKiem & "Click <2.Proceed> to Re-Create Chord Data automaticaly."
            MsgBox(TriKiem, MsgBoxStyle.Critical)

            DefInstance.Close()
        End If
        MsDataIsBusy = False
        Exit Sub
L0:
        TriKiem = "Error loading Chord data from " & TriKiem & ", "
        TriKiem = TriKiem & "Please check the Path Name and try again. "
        MsgBox(TriKiem, MsgBoxStyle.Critical)
        MSFlexGrid1.Refresh()
        MsDataIsBusy = False
    End Sub


    ''' <summary>
    ''' Rebuilds the grid from LstTemp and rewrites drum digits into an alternating pattern after
    ''' the first measure whose drum digit is "1". From then on, a line whose digit is 1, 2, 6, 7 or
    ''' 8 keeps it and restarts the pattern, and every other line gets "0", "5", "0" and so on in
    ''' turn. For drum digits 0,1,0,0,0,2,3 the result is 0,1,0,5,0,2,0. Only the local copy ENh
    ''' changes; LstTemp keeps its old text.
    ''' </summary>
    Private Sub CmdMDrum_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If DrLedOn(2) Then Exit Sub
        Dim SoMax As Short = LstTemp.Items.Count - 1
        If SoMax < 0 Then Exit Sub

        FrmMain.DefInstance.LstHa.Items.Clear()
        FrmMain.DefInstance.LstHa.ForeColor = System.Drawing.ColorTranslator.FromOle(0)
        MsDataIsBusy = True
        ClearMsData()
        Dim k, DrumSty, FirstLine As Short
        Dim Chord1, Chord2, DrNum0, DrNum, ENh, InstNum, MsNum, TriKiem As String
        k = 0
        DrumSty = 0
        FirstLine = -1
        For KqR1 As Short = 0 To SoMax
            ENh = LstTemp.Items(KqR1)
            DrNum = Mid$(ENh, DrMPosInLine, 1)
            If DrNum = 1 Then DrumSty = -1

            If DrumSty Then
                If DrNum <> "2" And DrNum <> "1" And DrNum <> "7" And _
                   DrNum <> "6" And DrNum <> "8" Then
                    If (k Mod 2) = 0 Then
                        Mid$(ENh, DrMPosInLine, 1) = "0"
                    Else
                        Mid$(ENh, DrMPosInLine, 1) = "5"
                    End If
                    k = k + 1
                Else
                    k = 0
                End If
            End If

            ' Measure numbers are regenerated from the line position, starting at 1, rather than
            ' read from the line.
            MsNum = Format(KqR1 + 1, "000")
            Chord1 = Mid$(ENh, Ch1PosInLine, 5)
            Chord2 = Mid$(ENh, Ch2PosInLine, 5)
            DrNum0 = Mid$(ENh, DrMPosInLine, 1)
            InstNum = Mid$(ENh, InMPosInLine, 1)
            DrNum = Mid$(ENh, StyPosInLine, 1)
            Dim LastStr As String = Mid$(ENh, TxtPosInLine, 10)
            TriKiem = vbTab & MsNum & vbTab & Chord1 _
                      & vbTab & Chord2 & vbTab & DrNum0 & vbTab & InstNum _
                      & vbTab & DrNum & vbTab & LastStr
            If FirstLine Then
                FirstLine = 0
                With MSFlexGrid1
                    .set_TextArray(faIndex(1, MsCol), MsNum)
                    .set_TextArray(faIndex(1, H1Col), Chord1)
                    .set_TextArray(faIndex(1, H2Col), Chord2)
                    .set_TextArray(faIndex(1, DrCol), DrNum0)
                    .set_TextArray(faIndex(1, InCol), InstNum)
                    .set_TextArray(faIndex(1, StCol), DrNum)
                    .set_TextArray(faIndex(1, TxCol), LastStr)
                End With
            Else
                With MSFlexGrid1
                    .AddItem(TriKiem)
                End With
            End If
            FrmMain.DefInstance.LstHa.Items.Add(Microsoft.VisualBasic.Left(ENh, 16))
        Next KqR1
        ' The cursor returns to row 1 and LstHa selects the first measure; the grid turns
        ' ListChangedColor and saving stays disabled until the list is accepted.
        MSFlexGrid1.Row = 1
        MSFlexGrid1.Col = MsCol
        MsDataIsBusy = False
        FrmMain.DefInstance.LstHa.SelectedIndex = 0
        MSFlexGrid1.ForeColor = System.Drawing.ColorTranslator.FromOle(ListChangedColor)
        CmdSaveUsr.Enabled = False
    End Sub
	
    ''' <summary>
    ''' Rebuilds the grid from LstTemp with every drum digit replaced by a strict "0", "5", "0"
    ''' alternation starting at the first measure, whatever the old digit was; all other fields are
    ''' copied unchanged and LstTemp itself is not modified.
    ''' </summary>
    Private Sub CmdNDrum_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If DrLedOn(0) Then Exit Sub
        ' CmdNDrum
        Dim SoMax As Short = LstTemp.Items.Count - 1
        If SoMax < 0 Then Exit Sub
        FrmMain.DefInstance.LstHa.Items.Clear()
        FrmMain.DefInstance.LstHa.ForeColor = System.Drawing.ColorTranslator.FromOle(0)
        MsDataIsBusy = True
        ClearMsData()
        Dim k, FirstLine As Short
        Dim Chord1, Chord2, DrNum0, DrNum, ENh, InstNum, MsNum, TriKiem As String
        k = 0
        FirstLine = -1
        Dim KqR1 As Short
        For KqR1 = 0 To SoMax
            ENh = LstTemp.Items(KqR1)
            DrNum = Mid$(ENh, DrMPosInLine, 1)
            If (k Mod 2) = 0 Then
                Mid$(ENh, DrMPosInLine, 1) = "0"
            Else
                Mid$(ENh, DrMPosInLine, 1) = "5"
            End If
            k = k + 1
            MsNum = Format(KqR1 + 1, "000")
            Chord1 = Mid$(ENh, Ch1PosInLine, 5)
            Chord2 = Mid$(ENh, Ch2PosInLine, 5)
            DrNum0 = Mid$(ENh, DrMPosInLine, 1)
            InstNum = Mid$(ENh, InMPosInLine, 1)
            DrNum = Mid$(ENh, StyPosInLine, 1)
            Dim LastStr As String = Mid$(ENh, TxtPosInLine, 10)
            TriKiem = vbTab & MsNum & vbTab & Chord1 _
                      & vbTab & Chord2 & vbTab & DrNum0 & vbTab & InstNum _
                      & vbTab & DrNum & vbTab & LastStr
            If FirstLine Then
                FirstLine = 0
                With MSFlexGrid1
                    .set_TextArray(faIndex(1, MsCol), MsNum)
                    .set_TextArray(faIndex(1, H1Col), Chord1)
                    .set_TextArray(faIndex(1, H2Col), Chord2)
                    .set_TextArray(faIndex(1, DrCol), DrNum0)
                    .set_TextArray(faIndex(1, InCol), InstNum)
                    .set_TextArray(faIndex(1, StCol), DrNum)
                    .set_TextArray(faIndex(1, TxCol), LastStr)
                End With
            Else
                With MSFlexGrid1
                    .AddItem(TriKiem)
                End With
            End If
            FrmMain.DefInstance.LstHa.Items.Add(Microsoft.VisualBasic.Left(ENh, 16))
        Next KqR1
        MSFlexGrid1.Row = 1
        MSFlexGrid1.Col = MsCol
        MsDataIsBusy = False
        FrmMain.DefInstance.LstHa.SelectedIndex = 0
        MSFlexGrid1.ForeColor = System.Drawing.ColorTranslator.FromOle(ListChangedColor)
        CmdSaveUsr.Enabled = False
    End Sub
	
    ''' <summary>
    ''' Starts playback at the measure under the grid cursor: grid row r becomes value r-1 of the
    ''' main form's _CanGatOut_1 (row 1 gives 0), and then TryToPlay runs. Nothing happens while any
    ''' busy flag or MsDataIsBusy is set, while the player is playing or in one other excluded mode,
    ''' or when that control is disabled.
    ''' </summary>
    Private Sub CmdP_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdP.Click
        ' CmdP
        If IsBusy0 Or IsBusy1 Or IsBusy2 Or IsBusy3 Then Exit Sub
        If MsDataIsBusy Then Exit Sub
        Dim MMode As Integer = FrmMain.DefInstance.MMControl1.Mode
        If MMode = MCI_MODE_PLAY Then Exit Sub ' playing
        If MMode = 528 Then Exit Sub
        If FrmMain.DefInstance._CanGatOut_1.Enabled = False Then Exit Sub
        Dim MRow, kMRow As Short
        MRow = MSFlexGrid1.Row
        kMRow = MRow - 1
        If kMRow < 0 Then Exit Sub
        FrmMain.DefInstance._CanGatOut_1.Value = kMRow
        FrmMain.DefInstance.TryToPlay()
    End Sub
	
    ''' <summary>
    ''' Same focus return as CmdMDrum_MouseUp.
    ''' </summary>
    Private Sub CmdP_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles CmdP.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        On Error Resume Next
        MSFlexGrid1.Focus()
    End Sub
	
    ''' <summary>
    ''' Pauses through the main form only when the player reports MCI_MODE_PLAY; in any other mode
    ''' the click does nothing.
    ''' </summary>
    Private Sub CmdS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdS.Click
        ' CmdS
        If IsBusy0 Or IsBusy1 Or IsBusy2 Or IsBusy3 Then Exit Sub
        Select Case FrmMain.DefInstance.MMControl1.Mode
            Case MCI_MODE_PLAY
                FrmMain.DefInstance.TryToPause()
        End Select
    End Sub
	
    ''' <summary>
    ''' Same focus return as CmdMDrum_MouseUp.
    ''' </summary>
    Private Sub CmdS_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles CmdS.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        On Error Resume Next
        MSFlexGrid1.Focus()
    End Sub
	
    ''' <summary>
    ''' Encodes every grid row into a 35-character record, writes the records back to back into
    ''' DataName, and rebuilds LstTemp and LstHa from the same values. A chord that ToMyForm cannot
    ''' turn into five characters, or any file error, jumps to L1, which closes the file and leaves
    ''' saving disabled. On success MyVmCode is set to 53 to match the key used here, saving is
    ''' enabled and the form hides.
    ''' </summary>
    Private Sub CmdAcceptList_Click()
        ' Accept Measure list
        Dim ENh, Chord1, Chord2, Chord3, Chord4 As String
        Dim MsNum As String
        Dim ChordComment, InitChStyle As String
        Dim FileMsNum, Dr0, Dr, DrSty As String
        Dim LstStr As String
        Dim Ktra As String
        Dim MyChar As String
        Dim Mypos As Integer
        Dim TriKiem, DauChm, CharCode As Short

        ' A grid holding only the header row writes nothing.
        Dim ListLen As Short = MSFlexGrid1.Rows - 1
        If ListLen < 1 Then Exit Sub

        Dim SoByte1, Bytes, tmd9 As Short

        Dim FileNum As Short = FreeFile()

        On Error GoTo L1
        FileOpen(FileNum, DataName, OpenMode.Binary, OpenAccess.Write, OpenShare.LockRead)

        LstTemp.Items.Clear()
        FrmMain.DefInstance.LstHa.Items.Clear()
        FrmMain.DefInstance.LstHa.ForeColor = System.Drawing.ColorTranslator.FromOle(0)

        SoByte1 = 0
        Bytes = 1
        Mypos = 1
        For DauChm = 1 To ListLen
            ' The stored number is 0-based (000 for measure 1). MsNum is the 1-based number used
            ' in the list lines.
            FileMsNum = Format(SoByte1, "000")
            MsNum = Format(SoByte1 + 1, "000")
            ' Chords are padded to five characters before ToMyForm, so "G7" becomes "G7   " and
            ' then "G..7.".
            Ktra = MSFlexGrid1.get_TextArray(faIndex(DauChm, H1Col))
            Chord1 = Trim(Ktra)
            While Len(Chord1) < 5
                Chord1 = Chord1 & " "
            End While
            Chord3 = ToMyForm(Chord1)
            If Len(Chord3) <> 5 Then
                MsgBox("Error Converting Chord1 <" & Chord3 & ">", MsgBoxStyle.Critical)
                GoTo L1
            End If

            Ktra = MSFlexGrid1.get_TextArray(faIndex(DauChm, H2Col))
            Chord2 = Trim(Ktra)
            While Len(Chord2) < 5
                Chord2 = Chord2 & " "
            End While
            Chord4 = ToMyForm(Chord2)
            If Len(Chord4) <> 5 Then
                MsgBox("Error Converting Chord2 <" & Chord4 & ">", MsgBoxStyle.Critical)
                GoTo L1
            End If
            Dr0 = MSFlexGrid1.get_TextArray(faIndex(DauChm, DrCol))
            Dr = MSFlexGrid1.get_TextArray(faIndex(DauChm, InCol))
            ' InitChStyle
            InitChStyle = Trim(MSFlexGrid1.get_TextArray(faIndex(DauChm, StCol)))
            ChordComment = MSFlexGrid1.get_TextArray(faIndex(DauChm, TxCol))
            ' The comment is padded to ten characters so the record comes out at 35, the length
            ' DoCmdLoad requires.
            While Len(ChordComment) < 10
                ChordComment = ChordComment & " "
            End While
            ' The mode digit saved by the last DoCmdLoad for the same measure index is carried
            ' through unchanged.
            DrSty = BngMode1(SoByte1)
            ' A blank style is stored as "0", which DoCmdLoad shows as blank. The list line then
            ' gets four spaces instead of three, so the comment still starts at position 29.
            If InitChStyle = "" Then
                ENh = FileMsNum & ":" & Dr0 & ":" & Chord3 & ":" & DrSty & ":" & _
                      Chord4 & ":" & Dr & ":0:" & ChordComment & ";"
                LstStr = MsNum & "  " & Chord1 & "  " & Chord2 & "  " & Dr0 & "   " & _
                         Dr & "    " & ChordComment
            Else
                ENh = FileMsNum & ":" & Dr0 & ":" & Chord3 & ":" & DrSty & ":" & _
                      Chord4 & ":" & Dr & ":" & InitChStyle & ":" & ChordComment & ";"
                LstStr = MsNum & "  " & Chord1 & "  " & Chord2 & "  " & Dr0 & "   " & _
                         Dr & "   " & InitChStyle & ChordComment
            End If

            LstTemp.Items.Add(LstStr)
            FrmMain.DefInstance.LstHa.Items.Add(Microsoft.VisualBasic.Left(LstStr, 16))
            ' Each character c is written as (Asc(c) + 53 + Bytes) mod 256, where Bytes starts at
            ' 1 and grows by 3 before every character, mirroring the subtraction in DoCmdLoad; the
            ' first character gets +57 and the second +60. Mypos advances one byte per character
            ' across all records.
            For TriKiem = 1 To Len(ENh)
                Bytes = Bytes + 3
                tmd9 = 53 + Bytes
                tmd9 = tmd9 Mod &H100 ' encoding
                MyChar = Mid(ENh, TriKiem, 1)
                CharCode = Asc(MyChar) + tmd9
                CharCode = CharCode Mod &H100
                MyChar = Chr(CharCode)
                FilePut(FileNum, MyChar, Mypos, False)
                Mypos = Mypos + 1
                Bytes = Bytes Mod &H100 ' for bytes=bytes+3
            Next TriKiem
            SoByte1 = SoByte1 + 1
        Next DauChm
        FileClose(FileNum)
        On Error GoTo 0
        MyVmCode = 53 ' giai ma
        CmdSaveUsr.Enabled = True
        MSFlexGrid1.ForeColor = System.Drawing.ColorTranslator.FromOle(ListSavedOkColor)
        ' Hiding goes through CmdHide_Click so that NeedToHideFrmChord is set as well.
        CmdHide_Click(CmdHide, New System.EventArgs())
        Exit Sub
L1:
        FileClose(FileNum)
        MsgBox("An error found. Chord data not accepted.", MsgBoxStyle.Critical)
        MSFlexGrid1.Refresh()
        CmdSaveUsr.Enabled = False
    End Sub
	
    ''' <summary>
    ''' Saves the current DataName under the path in TxtUsrList. A name containing a '.' must end
    ''' with ChordExt, compared in lower case on its last four characters, while a name without one
    ''' gets ChordExt appended.
    ''' </summary>
    Private Sub CmdSaveUsr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSaveUsr.Click
        Dim TriKiem, TriKiem1 As String
        Dim BngVar1, LenCh, confirm As Short
        TriKiem = TxtUsrList.Text
        LenCh = Len(TriKiem)
        If LenCh = 0 Then
            MsgBox("No Path Name to save Chord Data." & vbLf & "Please enter Path Name to save your Chord Data List.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        TriKiem1 = ""
        For BngVar1 = 1 To LenCh
            If Mid(TriKiem, BngVar1, 1) = "." Then
                TriKiem1 = Microsoft.VisualBasic.Right(TriKiem, 4)
                Exit For
            End If
        Next BngVar1
        LenCh = Len(TriKiem1)
        If LenCh Then
            TriKiem1 = LCase(TriKiem1)
            If TriKiem1 <> ChordExt Then
                MsgBox("Please use extension .chd for the filename to be saved. You can leave it blank to accept default extension.", MsgBoxStyle.Information)
                Exit Sub
            End If
        Else
            TriKiem = TriKiem & ChordExt
        End If

        On Error GoTo L0
        confirm = 1
        ' When the target does not exist, FileLen raises an error and On Error sends control
        ' straight to L0, so a new file is written without a prompt; an existing non-empty file
        ' needs OK (value 1) in the overwrite question.
        If FileLen(TriKiem) > 0 Then
            confirm = MsgBox("Overwrite " & TriKiem & " ?", MsgBoxStyle.OkCancel Or MsgBoxStyle.Question)
            MSFlexGrid1.Refresh()
        End If
        If confirm <> 1 Then Exit Sub ' value = 2 = cancel
L0:
        ' Saving copies DataName, so only what CmdAcceptList_Click last wrote is saved, not grid
        ' edits that have not been accepted.
        If Not SaveUsrList(TriKiem) Then
            MsgBox("Cannot save chord data as " & TriKiem, MsgBoxStyle.Critical)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from LstTemp exactly as stored, which drops drum-pattern rewrites made by
    ''' CmdMDrum_Click or CmdNDrum_Click, since neither of them changes LstTemp.
    ''' </summary>
    Private Sub CmdNormal_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If DrLedOn(3) Then Exit Sub
        ' CmdNormal
        Dim SoMax As Short = LstTemp.Items.Count - 1
        If SoMax < 0 Then Exit Sub
        FrmMain.DefInstance.LstHa.Items.Clear()
        FrmMain.DefInstance.LstHa.ForeColor = System.Drawing.ColorTranslator.FromOle(0)
        MsDataIsBusy = True
        ClearMsData()
        Dim k, FirstLine As Short
        Dim Chord1, Chord2, DrNum0, DrNum, ENh, InstNum, MsNum, TriKiem As String
        k = 0
        FirstLine = -1
        Dim KqR1 As Short
        For KqR1 = 0 To SoMax
            ENh = LstTemp.Items(KqR1)
            MsNum = Format(KqR1 + 1, "000")
            Chord1 = Mid$(ENh, Ch1PosInLine, 5)
            Chord2 = Mid$(ENh, Ch2PosInLine, 5)
            DrNum0 = Mid$(ENh, DrMPosInLine, 1)
            InstNum = Mid$(ENh, InMPosInLine, 1)
            DrNum = Mid$(ENh, StyPosInLine, 1)
            Dim LastStr As String = Mid$(ENh, TxtPosInLine, 10)
            TriKiem = vbTab & MsNum & vbTab & Chord1 _
                      & vbTab & Chord2 & vbTab & DrNum0 & vbTab & InstNum _
                      & vbTab & DrNum & vbTab & LastStr
            If FirstLine Then
                FirstLine = 0
                With MSFlexGrid1
                    .set_TextArray(faIndex(1, MsCol), MsNum)
                    .set_TextArray(faIndex(1, H1Col), Chord1)
                    .set_TextArray(faIndex(1, H2Col), Chord2)
                    .set_TextArray(faIndex(1, DrCol), DrNum0)
                    .set_TextArray(faIndex(1, InCol), InstNum)
                    .set_TextArray(faIndex(1, StCol), DrNum)
                    .set_TextArray(faIndex(1, TxCol), LastStr)
                End With
            Else
                With MSFlexGrid1
                    .AddItem(TriKiem)
                End With
            End If
            FrmMain.DefInstance.LstHa.Items.Add(Microsoft.VisualBasic.Left(ENh, 16))
        Next KqR1
        MSFlexGrid1.Row = 1
        MSFlexGrid1.Col = MsCol
        MsDataIsBusy = False
        FrmMain.DefInstance.LstHa.SelectedIndex = 0
        MSFlexGrid1.ForeColor = System.Drawing.ColorTranslator.FromOle(ListChangedColor)
        CmdSaveUsr.Enabled = False
    End Sub
	
    ''' <summary>
    ''' Drops every '.' from the first InpLen characters and appends one space for each dropped dot,
    ''' so the length is kept: "C#.7." becomes "C#7  ".
    ''' </summary>
    Private Function ToStdr(ByRef InpStr As String, ByRef InpLen As Short) As String
        Dim kEnd As String
        Dim k, Pos0 As Short
        Pos0 = 0
        ToStdr = ""
        For k = 1 To InpLen
            kEnd = Mid(InpStr, k, 1)
            If kEnd <> "." Then
                ToStdr = ToStdr & kEnd
            Else
                Pos0 = Pos0 + 1
            End If
        Next k
        While Pos0 > 0
            ToStdr = ToStdr & " "
            Pos0 = Pos0 - 1
        End While
    End Function
	
    ''' <summary>
    ''' Column character limits are set before any typing can happen, and GridFormatAll sizes the
    ''' columns and numbers the rows.
    ''' </summary>
    Private Sub FrmChord_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.SetBngColWidth()
        Me.GridFormatAll()
    End Sub
	
    ''' <summary>
    ''' Closing is always cancelled and turned into a hide, so the form and its data live on and
    ''' DefInstance keeps returning the same object.
    ''' </summary>
    Private Sub FrmChord_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim Cancel As Short = eventArgs.Cancel
        Cancel = -1
        CmdHide_Click(CmdHide, New System.EventArgs())
        eventArgs.Cancel = Cancel
    End Sub
	
    ''' <summary>
    ''' Checks a chord against the chord rules and, once it reaches the normalizing stage, rewrites
    ''' InpChord in place, since it is passed ByRef. Empty input passes. At most one of 6, 7 and 9
    ''' may appear; s or S excludes m and M; o or O excludes m, M, s, + and -. A + or - may be
    ''' followed only by spaces, the first character must be in CDEFGAB, and positions 2 to 5 draw
    ''' from shrinking sets. After case is normalized, any repeated character fails.
    ''' </summary>
    Private Function TestChord(ByRef InpChord As String) As Boolean
        Dim Yt20 As String
        Dim MyLoi As String
        Dim MyChocR1, Tim6, Tim7, Tim9, Tmd9 As Integer
        Dim ii, Yt19 As Short

        MyChocR1 = Len(InpChord)
        If MyChocR1 = 0 Then
            TestChord = True
            Exit Function
        End If

        TestChord = False

        MyLoi = "No error found in this test."
        ' 1. Dieu khien (to m/M) chi duoc dung co 6,7,9 mot lan
        MyLoi = "Co cung luc 6,7,9 trong InpChord"
        Tim6 = InStr(InpChord, "6")
        If Tim6 > 0 Then Tim6 = 1 Else Tim6 = 0
        Tim7 = InStr(InpChord, "7")
        If Tim7 > 0 Then Tim7 = 1 Else Tim7 = 0
        Tim9 = InStr(InpChord, "9")
        If Tim9 > 0 Then Tim9 = 1 Else Tim9 = 0
        Tmd9 = Tim6 + Tim7 + Tim9
        If Tmd9 > 1 Then GoTo L1

        ' 2. Dieu khien (s) chi duoc dung co (m), hoac (M)
        MyLoi = "Co s ma lai co ca m/M trong InpChord"
        Tim7 = InStr(InpChord, "s")
        Tim9 = InStr(InpChord, "S")
        If Tim7 > 0 Or Tim9 > 0 Then
            Tim7 = InStr(InpChord, "m")
            If Tim7 > 0 Then GoTo L1
            Tim7 = InStr(InpChord, "M")
            If Tim7 > 0 Then GoTo L1
        End If

        ' 3. Hop am nao chi duoc dung s 0m,mM,0M
        MyLoi = "Co o ma lai co ca m/M/s/+/- trong InpChord"
        Tim7 = InStr(InpChord, "o")
        Tim9 = InStr(InpChord, "O")
        If Tim7 > 0 Or Tim9 > 0 Then
            Tim7 = InStr(InpChord, "m")
            If Tim7 > 0 Then GoTo L1
            Tim7 = InStr(InpChord, "M")
            If Tim7 > 0 Then GoTo L1
            Tim7 = InStr(InpChord, "s")
            If Tim7 > 0 Then GoTo L1
            Tim7 = InStr(InpChord, "+")
            If Tim7 > 0 Then GoTo L1
            Tim7 = InStr(InpChord, "-")
            If Tim7 > 0 Then GoTo L1
        End If

        ' 4. Dau + (Them) se duoc tam tat o cuoi
        ' Cung vay cho dau - (them)
        MyLoi = "Co + ma no khong phai la ky tu cuoi cung"
        Tim7 = InStr(InpChord, "+")
        If Tim7 > 0 Then
            Tim9 = 0
            MyChocR1 = Len(InpChord)
            ' For "C+7" the 7 after the + fails the check, while "C7+" passes because the + is
            ' last.
            For ii = Tim7 + 1 To MyChocR1
                Yt20 = Mid(InpChord, ii, 1)
                If Yt20 <> " " Then
                    Tim9 = -1
                    Exit For
                End If
            Next ii
            If Tim9 Then GoTo L1
        End If

        MyLoi = "Co - ma no khong phai la ky tu cuoi cung"
        Tim7 = InStr(InpChord, "-")
        If Tim7 > 0 Then
            Tim9 = 0
            MyChocR1 = Len(InpChord)
            For ii = Tim7 + 1 To MyChocR1
                Yt20 = Mid(InpChord, ii, 1)
                If Yt20 <> " " Then
                    Tim9 = -1
                    Exit For
                End If
            Next ii
            If Tim9 Then GoTo L1
        End If

        ' 5. Xet hop am tu CDEFGAB thay Si ve B
        MyLoi = "Ky tu dau tien khong thuoc CDEFGAB"
        Yt20 = "1"
        Yt20 = Microsoft.VisualBasic.Left(InpChord, 1)
        Tim7 = InStr("CDEFGAB", Yt20)
        If Tim7 = 0 Then GoTo L1
        ' 6.1 phu hop am phai la  BbCc#cDdEeFfGg#bMmso+-
        MyLoi = "Ky tu thu 2 khong thuoc #bmMs679o+-"

        ' Each later position allows fewer symbols; "C#m7+" fits every position, and a shorter
        ' string jumps straight to normalizing.
        If MyChocR1 < 2 Then GoTo L0
        Yt20 = Mid(InpChord, 2, 1)
        Tim7 = InStr("#bmMs679o+-", Yt20)
        If Tim7 = 0 Then GoTo L1
        MyLoi = "Ky tu thu 3 khong thuoc mMs679o+-"
        If MyChocR1 < 3 Then GoTo L0
        Yt20 = Mid(InpChord, 3, 1)
        Tim7 = InStr("mMs679o+-", Yt20)
        If Tim7 = 0 Then GoTo L1
        MyLoi = "Ky tu thu 4 khong thuoc 679o+-"
        If MyChocR1 < 4 Then GoTo L0
        Yt20 = Mid(InpChord, 4, 1)
        Tim7 = InStr("679o+-", Yt20)
        If Tim7 = 0 Then GoTo L1
        MyLoi = "Ky tu thu 5 khong thuoc o+-"
        If MyChocR1 < 5 Then GoTo L0
        Yt20 = Mid(InpChord, 5, 1)
        Tim7 = InStr("o+-", Yt20)
        If Tim7 = 0 Then GoTo L1
L0:
        ' Normalizing turns O and S into o and s, keeps o, m and s lower case and upper-cases
        ' every other character; a B in position 2 becomes b, so "Ebm7" comes out unchanged.
        For ii = 1 To MyChocR1
            Yt20 = Mid(InpChord, ii, 1)
            If Yt20 = "O" Then Yt20 = "o"
            If Yt20 = "S" Then Yt20 = "s"
            If Yt20 = "o" Or Yt20 = "m" Or Yt20 = "s" Then
            Else
                Yt20 = UCase(Yt20)
            End If
            If ii = 2 Then
                If Yt20 = "B" Then Yt20 = "b"
            End If
            Mid(InpChord, ii, 1) = Yt20
        Next ii
        ' Any character appearing twice fails, except B in positions 1 and 2.
        For ii = 1 To MyChocR1 - 1
            Yt20 = Mid(InpChord, ii, 1)
            For Yt19 = ii + 1 To MyChocR1
                If Yt20 = Mid(InpChord, Yt19, 1) Then
                    If Yt20 <> "B" Or ii <> 1 Or Yt19 <> 2 Then
                        MyLoi = "Co ky tu lap lai trong chuoi"
                        GoTo L1
                    End If
                End If
            Next Yt19
        Next ii

        TestChord = True
        Exit Function
L1:
        TestChord = False
    End Function

    ''' <summary>
    ''' Prepares typed chord text for TestChord by keeping the first five characters, upper-casing
    ''' the root and turning a B right after it into b, so "bb7" and "BB7" both become "Bb7". It
    ''' returns the normalized chord, or a single space when the chord fails the rules, which blanks
    ''' the cell.
    ''' </summary>
    Private Function ToMuChord(ByRef TheStr As String) As String
        Dim BngChordStr As String
        Dim ThanhCong As Boolean
        Dim MyLen, k As Short
        Dim Yt20, Yt22 As String
        MyLen = 0 : Yt20 = ""
        Yt22 = "" : BngChordStr = ""
        ThanhCong = False
        Yt20 = Microsoft.VisualBasic.Left(TheStr, 5)
        MyLen = Len(Yt20)
        If MyLen <= 0 Then
            ToMuChord = " "
        Else
            Yt22 = Microsoft.VisualBasic.Left(Yt20, 1)
            Yt22 = UCase(Yt22)
            If MyLen > 1 Then
                Yt20 = Mid(Yt20, 2)
                If Microsoft.VisualBasic.Left(Yt20, 1) = "B" Then
                    ' Bb --> bb
                    Mid$(Yt20, 1, 1) = "b"
                End If
            Else
                Yt20 = ""
            End If
            BngChordStr = Yt22 & Yt20
            ThanhCong = TestChord(BngChordStr)
            If ThanhCong Then
                ToMuChord = BngChordStr
            Else
                ToMuChord = " "
            End If
        End If
    End Function
	
    ''' <summary>
    ''' Rewrites a chord into five fixed slots: root, accidental (b or #), quality (m, M or s),
    ''' extension (6, 7 or 9) and suffix (o, + or -). Each slot takes the first match found from
    ''' position 2 on, or '.' when none is found, and a blank root becomes '.'. "C#m7" gives "C#m7."
    ''' and "G7" gives "G..7.", always five characters for non-empty input.
    ''' </summary>
    Private Function ToMyForm(ByRef InpChord As String) As String
        ' Dua hop am vao khuon dang 5 ky tu
        Dim BngYt1, KtC2, KtC3, KtC4, KtC5, KtC6 As String
        Dim MyChoc2, ii As Short
        MyChoc2 = Len(InpChord)
        BngYt1 = Microsoft.VisualBasic.Left(InpChord, 1)
        If BngYt1 = " " Then BngYt1 = "."
        ' nguyen am
        ii = 2
        KtC2 = "."
        While ii <= MyChoc2
            KtC6 = Mid$(InpChord, ii, 1)
            If KtC6 = "b" Or KtC6 = "#" Then
                KtC2 = KtC6
                GoTo L0
            End If
            ii = ii + 1
        End While
L0:
        ii = 2
        KtC3 = "."
        While ii <= MyChoc2
            KtC6 = Mid$(InpChord, ii, 1)
            If InStr("mMs", KtC6) Then
                KtC3 = KtC6
                GoTo L1
            End If
            ii = ii + 1
        End While
L1:
        ii = 2
        KtC4 = "."
        While ii <= MyChoc2
            KtC6 = Mid$(InpChord, ii, 1)
            If KtC6 = "6" Or KtC6 = "7" Or KtC6 = "9" Then
                KtC4 = KtC6
                GoTo L2
            End If
            ii = ii + 1
        End While
L2:
        ii = 2
        KtC5 = "."
        While ii <= MyChoc2
            KtC6 = Mid$(InpChord, ii, 1)
            If KtC6 = "o" Or KtC6 = "+" Or KtC6 = "-" Then
                KtC5 = KtC6
                GoTo L3
            End If
            ii = ii + 1
        End While
L3:
        ToMyForm = BngYt1 & KtC2 & KtC3 & KtC4 & KtC5
    End Function
	
    ''' <summary>
    ''' Copies DataName to the user path and returns -1; any error raised by the copy returns 0
    ''' instead.
    ''' </summary>
    Private Function SaveUsrList(ByRef UsrPath As String) As Short
        On Error GoTo L0
        FileCopy(DataName, UsrPath)
        SaveUsrList = -1
        Exit Function
L0:
        SaveUsrList = 0
    End Function
	
    ''' <summary>
    ''' Shrinks the grid to the header plus one empty data row, erases all text including the header
    ''' and then rewrites the header; CellChanged is reset so LeaveCell does not process a pending
    ''' edit.
    ''' </summary>
    Public Sub ClearMsData()
        Dim NoClick As Short
        CellChanged = 0
        MSFlexGrid1.Rows = 2
        MSFlexGrid1.Clear()
        GridWriteHeader()
    End Sub
	
    ''' <summary>
    ''' Commits the current cell through LeaveCell, then requires Chord1 and Sty of measure 001 to
    ''' be non-empty, moving the cursor to the empty cell on failure, before encoding the grid with
    ''' CmdAcceptList_Click. MsDataIsBusy is set only after LeaveCell has run, because LeaveCell
    ''' ignores calls while the flag is set.
    ''' </summary>
    Private Sub CmdAcceptData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAcceptData.Click
        Dim BngHa As String
        If MsDataIsBusy Then Exit Sub
        MSFlexGrid1_LeaveCell(MSFlexGrid1, New System.EventArgs())
        MsDataIsBusy = True
        BngHa = Trim(MSFlexGrid1.get_TextArray(faIndex(1, H1Col)))
        If BngHa = "" Then
            MsgBox("The Chord1 in the measure 001 cannot be empty. Please enter some valid chord string here.", MsgBoxStyle.Critical)
            MSFlexGrid1.Row = 1
            MSFlexGrid1.Col = H1Col
            MakeSelCellVisible()
            MsDataIsBusy = False
            Exit Sub
        End If

        BngHa = Trim(MSFlexGrid1.get_TextArray(faIndex(1, StCol)))
        If BngHa = "" Then
            MsgBox("The Sty in the measure 001 cannot be empty. Please enter some valid value here.", MsgBoxStyle.Critical)
            MSFlexGrid1.Row = 1
            MSFlexGrid1.Col = StCol
            MakeSelCellVisible()
            MsDataIsBusy = False
            Exit Sub
        End If

        CmdAcceptList_Click()
        MsDataIsBusy = False
    End Sub
	
    ''' <summary>
    ''' Opens FrmDrFill for one cell, passing row and column through its Tag as "rrr,cc": row 12,
    ''' column 4 gives "012,04".
    ''' </summary>
    Private Sub DoDrumWizard(ByVal vRow As Short, ByVal vCol As Short)
        If MsDataIsBusy Then Exit Sub
        Dim BngMsNum, ColNum As String
        BngMsNum = Format(vRow, "000")
        ColNum = Format(vCol, "00")
        FrmDrFill.DefInstance.Tag = BngMsNum & "," & ColNum
        FrmDrFill.DefInstance.Text = "Measure " & BngMsNum & ", Column " & ColNum & ":"
        FrmDrFill.DefInstance.Show()
    End Sub
	
    ''' <summary>
    ''' Maximum characters per column used by KeyPress: column 1 allows 3, columns 2 and 3 allow 5,
    ''' columns 4 to 6 allow 1 and column 7 allows 10, matching the field widths of the stored
    ''' record.
    ''' </summary>
    Public Sub SetBngColWidth()
        BngColWidth(0) = 1
        BngColWidth(1) = 3
        BngColWidth(2) = 5
        BngColWidth(3) = 5
        BngColWidth(4) = 1
        BngColWidth(5) = 1
        BngColWidth(6) = 1
        BngColWidth(7) = 10
    End Sub
	
    ''' <summary>
    ''' Sets display widths and alignment for columns 0 to 7, rewrites the header and numbers each
    ''' data row "001", "002" and so on in the measure column, leaving the cursor on row 1; it
    ''' returns early when there is no data row.
    ''' </summary>
    Public Sub GridFormatAll()
        Dim ListLen, ColMax, RowNum, ColNum As Short
        ListLen = MSFlexGrid1.Rows - 1
        If ListLen < 1 Then Exit Sub
        ColMax = MSFlexGrid1.Cols - 1
        If ColMax < 1 Then
        Else
            With MSFlexGrid1
                .set_ColWidth(0, 300)
                .set_ColWidth(1, 600)
                .set_ColWidth(2, 840)
                .set_ColWidth(3, 840)
                .set_ColWidth(4, 600)
                .set_ColWidth(5, 600)
                .set_ColWidth(6, 510)
                .set_ColWidth(7, 1300)
                .set_ColAlignment(0, 1)
                .set_ColAlignment(1, 1)
                .set_ColAlignment(2, 1)
                .set_ColAlignment(3, 1)
                .set_ColAlignment(4, 1)
                .set_ColAlignment(5, 1)
                .set_ColAlignment(6, 1)
                .set_ColAlignment(7, 1)
                .Row = 0
                .Col = MsCol
                .Text = "MsNo"
                .Col = H1Col
                .Text = "Chord1"
                .Col = H2Col
                .Text = "Chord2"
                .Col = DrCol
                .Text = "Drum"
                .Col = InCol
                .Text = "Inst"
                .Col = StCol
                .Text = "Sty"
                .Col = TxCol
                .Text = "Comments"
                .Col = MsCol
                For RowNum = 1 To ListLen
                    .Row = RowNum
                    .Text = Format(RowNum, "000")
                Next RowNum
                .Row = 1
                .Col = MsCol
            End With
        End If
    End Sub
	
    ''' <summary>
    ''' Scrolls so that the cursor row sits at most seven rows below the top visible row: with the
    ''' cursor on row 20 and the top at row 5, the top becomes 13, and a cursor above the top row
    ''' becomes the new top. Grids with fewer than three rows are left alone. The mode labels are
    ''' refreshed afterwards.
    ''' </summary>
    Public Sub MakeSelCellVisible()
        Dim MsTopRow, MsRow0, MTR As Short
        If MSFlexGrid1.Rows < 3 Then Exit Sub
        MsTopRow = MSFlexGrid1.TopRow
        MsRow0 = MSFlexGrid1.Row
        MTR = MsRow0 - 7
        If MsTopRow < MsRow0 - 7 Then
            If MTR > 0 Then MSFlexGrid1.TopRow = MTR
        ElseIf MsTopRow > MsRow0 Then
            MSFlexGrid1.TopRow = MsRow0
        End If
        DisplayDrMode()
    End Sub
	
    ''' <summary>
    ''' Runs after an edit, when CellChanged is nonzero. It marks the grid as changed and disables
    ''' saving the user file, and for chord cells it replaces the typed text with ToMuChord's
    ''' result, so an invalid chord becomes a single space. Enter in KeyPress and
    ''' CmdAcceptData_Click also call it directly.
    ''' </summary>
    Private Sub MSFlexGrid1_LeaveCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSFlexGrid1.LeaveCell
        Dim MCol, RcStr As Short
        Dim StrPos, MuChord, OrgStr As String
        MCol = 0
        OrgStr = ""
        MuChord = ""
        If MsDataIsBusy Then Exit Sub
        If CellChanged = 0 Then Exit Sub
        CellChanged = 0
        MSFlexGrid1.ForeColor = System.Drawing.ColorTranslator.FromOle(ListChangedColor)
        DefInstance.CmdSaveUsr.Enabled = False
        MCol = MSFlexGrid1.Col
        If MCol <> H1Col And MCol <> H2Col Then Exit Sub
        OrgStr = Trim(MSFlexGrid1.Text)
        If OrgStr = "" Then Exit Sub
        MuChord = ToMuChord(OrgStr)
        MSFlexGrid1.Text = MuChord
    End Sub

    ''' <summary>
    ''' Only a right-button release does anything, and all it does is return focus to the grid.
    ''' </summary>
    Private Sub MSFlexGrid1_MouseUpEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSFlexGridLib.DMSFlexGridEvents_MouseUpEvent) Handles MSFlexGrid1.MouseUpEvent
        Dim Button As Short = eventArgs.button
        Dim Shift As Short = eventArgs.shift
        Dim X As Single = CSng(eventArgs.x)
        Dim Y As Single = CSng(eventArgs.y)

        Dim MyMr, MyMc As Short
        If MsDataIsBusy Then Exit Sub
        If Button <> 2 Then Exit Sub
        On Error Resume Next
        MSFlexGrid1.Focus()
    End Sub
	
    ''' <summary>
    ''' Opens FrmTaoAc for chord1 of the given row with Tag "1,rrr"; rows at or past ListMsCnt are
    ''' skipped.
    ''' </summary>
    Private Sub DoChord1Wizard(ByVal vRow As Short)
        If vRow >= ListMsCnt Then Exit Sub
        Dim BngMsNum As String
        BngMsNum = Format(vRow, "000")
        FrmTaoAc.DefInstance.Tag = "1," & BngMsNum
        FrmTaoAc.DefInstance.Text = "Chord1, Measure " & BngMsNum & ":"
        FrmTaoAc.DefInstance.Show()
    End Sub
	
    ''' <summary>
    ''' Same as DoChord1Wizard for chord2, with the Tag prefix "2,".
    ''' </summary>
    Private Sub DoChord2Wizard(ByVal vRow As Short)
        If vRow >= ListMsCnt Then Exit Sub
        Dim BngMsNum As String
        BngMsNum = Format(vRow, "000")
        FrmTaoAc.DefInstance.Tag = "2," & BngMsNum
        FrmTaoAc.DefInstance.Text = "Chord2, Measure " & BngMsNum & ":"
        FrmTaoAc.DefInstance.Show()
    End Sub
	
    ''' <summary>
    ''' Shows names for the drum and instrument digits of the cursor row in LblDMode and LblMMode.
    ''' StyMode 0 uses one naming table and any other value uses the alternative one. An empty cell
    ''' or a value other than 0-9 shows an empty label.
    ''' </summary>
    Private Sub DisplayDrMode()
        Dim Dr0, Dr, Yt20, DrLed3, Yt22 As String
        Dim TestNext, MsRow As Short
        If MsDataIsBusy Then Exit Sub
        MsRow = MSFlexGrid1.Row
        Yt20 = Trim(MSFlexGrid1.get_TextArray(faIndex(MsRow, DrCol)))
        Yt22 = Trim(MSFlexGrid1.get_TextArray(faIndex(MsRow, InCol)))
        TestNext = 0
        DrLed3 = ""
        If StyMode = 0 Then
            If Yt20 <> "" Then
                Select Case Yt20
                    Case "0"
                        DrLed3 = "Normal1"
                    Case "1"
                        DrLed3 = "Variation"
                        TestNext = -1
                    Case "2"
                        DrLed3 = "Break1"
                    Case "3"
                        DrLed3 = "Intro2"
                    Case "4"
                        DrLed3 = "Intro1"
                    Case "5"
                        DrLed3 = "Normal2"
                    Case "6"
                        DrLed3 = "Stop"
                        TestNext = -1
                    Case "7"
                        DrLed3 = "Break2"
                    Case "8"
                        DrLed3 = "Ending"
                        TestNext = -1
                    Case "9"
                        DrLed3 = "Pause"
                End Select
            End If
        Else
            ' alternative drum mode only for test
            If Yt20 <> "" Then
                Select Case Yt20
                    Case "0"
                        DrLed3 = "Normal1"
                    Case "1"
                        DrLed3 = "Break1"
                        TestNext = -1
                    Case "2"
                        DrLed3 = "Fill+Var"
                    Case "3"
                        DrLed3 = ""
                    Case "4"
                        DrLed3 = ""
                    Case "5"
                        DrLed3 = "Normal2"
                    Case "6"
                        DrLed3 = "Break6"
                        TestNext = -1
                    Case "7"
                        DrLed3 = "Fill+Var"
                    Case "8"
                        DrLed3 = "Ending"
                        TestNext = -1
                    Case "9"
                        DrLed3 = "Pause"
                End Select
            End If
        End If
        LblDMode.Text = DrLed3

        DrLed3 = ""
        If StyMode = 0 Then
            If Yt22 <> "" Then
                Select Case Yt22
                    Case "0"
                        DrLed3 = "Normal1"
                    Case "1"
                        DrLed3 = "Variation"
                        TestNext = -1
                    Case "2"
                        DrLed3 = "Break1"
                    Case "3"
                        DrLed3 = "Intro2"
                    Case "4"
                        DrLed3 = "Intro1"
                    Case "5"
                        DrLed3 = "Normal2"
                    Case "6"
                        DrLed3 = "Stop"
                        TestNext = -1
                    Case "7"
                        DrLed3 = "Break2"
                    Case "8"
                        DrLed3 = "Ending"
                        TestNext = -1
                    Case "9"
                        DrLed3 = "Pause"
                End Select
            End If
        Else
            ' alternative drum mode only for test
            If Yt22 <> "" Then
                Select Case Yt22
                    Case "0"
                        DrLed3 = "Normal1"
                    Case "1"
                        DrLed3 = "Break1"
                        TestNext = -1
                    Case "2"
                        DrLed3 = "Fill+Var"
                    Case "3"
                        DrLed3 = ""
                    Case "4"
                        DrLed3 = ""
                    Case "5"
                        DrLed3 = "Normal2"
                    Case "6"
                        DrLed3 = "Break6"
                        TestNext = -1
                    Case "7"
                        DrLed3 = "Fill+Var"
                    Case "8"
                        DrLed3 = "Ending"
                        TestNext = -1
                    Case "9"
                        DrLed3 = "Pause"
                End Select
            End If
        End If
        LblMMode.Text = DrLed3
    End Sub
	
    ''' <summary>
    ''' Fills the drum column of every data row with alternating values, "0" on odd rows and "5" on
    ''' even rows, so rows 1, 2 and 3 get 0, 5 and 0. CellChanged is not set; the grid is marked as
    ''' changed once at the end.
    ''' </summary>
    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        Dim iR1, LstRow As Short
        LstRow = MSFlexGrid1.Rows - 1
        MSFlexGrid1.Col = DrCol
        For iR1 = 1 To LstRow
            MSFlexGrid1.Row = iR1
            If (iR1 Mod 2) Then
                MSFlexGrid1.Text = "0"
            Else
                MSFlexGrid1.Text = "5"
            End If
        Next iR1
        MSFlexGrid1.ForeColor = System.Drawing.ColorTranslator.FromOle(ListChangedColor)
    End Sub
	
    ''' <summary>
    ''' Same alternation as Label2_Click, applied to the instrument column.
    ''' </summary>
    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click
        Dim iR1, LstRow As Short
        LstRow = MSFlexGrid1.Rows - 1
        MSFlexGrid1.Col = InCol
        For iR1 = 1 To LstRow
            MSFlexGrid1.Row = iR1
            If (iR1 Mod 2) Then
                MSFlexGrid1.Text = "0"
            Else
                MSFlexGrid1.Text = "5"
            End If
        Next iR1
        MSFlexGrid1.ForeColor = System.Drawing.ColorTranslator.FromOle(ListChangedColor)
    End Sub
End Class
