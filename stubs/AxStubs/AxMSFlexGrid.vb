' Stand-in for the MSFlexGrid ActiveX control (AxMSFlexGridLib.AxMSFlexGrid): a plain WinForms
' grid holding text cells, with the members and events the chord window uses. One fixed row
' (row 0) and one fixed column (column 0); sizes in twips (15 per pixel); alignments are the
' VB6 flexAlign values; key and mouse events carry VB6 values (shift bits 1 Shift, 2 Ctrl,
' 4 Alt; buttons 1 left, 2 right, 4 middle; x, y in twips). No in-cell editor.
Imports System.ComponentModel

Namespace AxMSFlexGridLib
    Public Class DMSFlexGridEvents_KeyDownEvent
        Public keyCode As Short
        Public shift As Short
        Public Sub New(ByVal keyCode As Short, ByVal shift As Short)
            Me.keyCode = keyCode : Me.shift = shift
        End Sub
    End Class

    Public Class DMSFlexGridEvents_KeyPressEvent
        Public keyAscii As Short
        Public Sub New(ByVal keyAscii As Short)
            Me.keyAscii = keyAscii
        End Sub
    End Class

    Public Class DMSFlexGridEvents_MouseUpEvent
        Public button As Short
        Public shift As Short
        Public x As Integer
        Public y As Integer
        Public Sub New(ByVal button As Short, ByVal shift As Short, ByVal x As Integer, ByVal y As Integer)
            Me.button = button : Me.shift = shift : Me.x = x : Me.y = y
        End Sub
    End Class

    Public Class AxMSFlexGrid
        Inherits Control
        Implements ISupportInitialize

        ''' <summary>
        ''' Only ClickEvent, KeyDownEvent, KeyPressEvent, LeaveCell and MouseUpEvent are raised;
        ''' MSFlexGrid also raises events such as EnterCell, RowColChange and SelChange, which this
        ''' stub does not have.
        ''' </summary>
        Public Event ClickEvent As EventHandler
        Public Event KeyDownEvent As EventHandler(Of DMSFlexGridEvents_KeyDownEvent)
        Public Event KeyPressEvent As EventHandler(Of DMSFlexGridEvents_KeyPressEvent)
        Public Event LeaveCell As EventHandler
        Public Event MouseUpEvent As EventHandler(Of DMSFlexGridEvents_MouseUpEvent)

        Private Const TwipsPerPixel As Integer = 15
        Private Const AlignGeneral As Short = 9
        ''' <summary>
        ''' The column count is fixed at 8. In MSFlexGrid, Cols is a read-write property, so a form
        ''' could size the grid itself.
        ''' </summary>
        Private Const ColCount As Integer = 8       ' the lost OcxState gave the chord grid 8 columns

        Private mCells As New List(Of String())     ' one array of Cols texts per row
        Private mAlign As New List(Of Short())      ' CellAlignment per cell, -1 = the column's
        Private mRow As Integer = 1
        Private mCol As Integer = 1
        Private mRowSel As Integer = 1
        Private mColSel As Integer = 1
        Private mTopRow As Integer = 1
        Private mColWidth As New Dictionary(Of Integer, Integer)
        Private mColAlign As New Dictionary(Of Integer, Short)
        Private WithEvents mBar As New GridBar
        Private mSyncing As Boolean
        Private mDragging As Boolean
        Private mDownOnGrid As Boolean

        ' The scroll bar never takes the focus, so keys keep going to the grid.
        Private Class GridBar
            Inherits VScrollBar
            Public Sub New()
                SetStyle(ControlStyles.Selectable, False)
                TabStop = False
            End Sub
        End Class

        Public Sub New()
            SetStyle(ControlStyles.Selectable Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
            BackColor = SystemColors.Window
            TabStop = True
            mBar.Dock = DockStyle.Right
            mBar.Visible = False
            Controls.Add(mBar)
            Rows = 2
        End Sub

        Protected Overrides ReadOnly Property DefaultSize As Size
            Get
                Return New Size(240, 160)
            End Get
        End Property

        ''' <summary>
        ''' OcxState is only stored and never read, so design-time settings saved in it are not
        ''' applied to this stub. An ActiveX host loads them into the control.
        ''' </summary>
        Public Property OcxState As AxHost.State

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ' ---- data ----

        Public Property Rows As Integer
            Get
                Return mCells.Count
            End Get
            Set(ByVal value As Integer)
                If value < 1 Then Throw New ArgumentException("Invalid Rows value")
                While mCells.Count > value
                    mCells.RemoveAt(mCells.Count - 1) : mAlign.RemoveAt(mAlign.Count - 1)
                End While
                While mCells.Count < value
                    AppendRow()
                End While
                If mRow >= value Then mRow = value - 1
                If mRowSel >= value Then mRowSel = value - 1
                UpdateScroll()
                Invalidate()
            End Set
        End Property

        Public ReadOnly Property Cols As Integer
            Get
                ' Cols cannot be set here. MSFlexGrid lets code set Cols, which adds or drops
                ' columns.
                Return ColCount
            End Get
        End Property

        Private Function AppendRow() As String()
            Dim t(ColCount - 1) As String, a(ColCount - 1) As Short
            For c As Integer = 0 To ColCount - 1 : t(c) = "" : a(c) = -1 : Next
            mCells.Add(t) : mAlign.Add(a)
            Return t
        End Function

        ' Setting Row or Col in code also collapses the selection onto the new current cell, and
        ' LeaveCell fires first when the current cell changes (as the control did).
        Public Property Row As Integer
            Get
                Return mRow
            End Get
            Set(ByVal value As Integer)
                If value < 0 Or value >= Rows Then Throw New ArgumentException("Invalid Row value")
                If value <> mRow Then RaiseEvent LeaveCell(Me, EventArgs.Empty)
                mRow = value : mRowSel = value : Invalidate()
            End Set
        End Property

        Public Property Col As Integer
            Get
                Return mCol
            End Get
            Set(ByVal value As Integer)
                If value < 0 Or value >= ColCount Then Throw New ArgumentException("Invalid Col value")
                If value <> mCol Then RaiseEvent LeaveCell(Me, EventArgs.Empty)
                mCol = value : mColSel = value : Invalidate()
            End Set
        End Property

        ' The far corner of the selection, moved by the user (Shift+keys, drag).
        Public ReadOnly Property RowSel As Integer
            Get
                ' RowSel is read-only in this stub. In MSFlexGrid, code can also set RowSel and
                ' ColSel to select a range.
                Return mRowSel
            End Get
        End Property

        Public ReadOnly Property ColSel As Integer
            Get
                Return mColSel
            End Get
        End Property

        ' The first scrollable row shown; kept between 1 and the row that fills the last page.
        Public Property TopRow As Integer
            Get
                Return mTopRow
            End Get
            Set(ByVal value As Integer)
                mTopRow = value
                UpdateScroll()
                Invalidate()
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return mCells(mRow)(mCol)
            End Get
            Set(ByVal value As String)
                mCells(mRow)(mCol) = If(value, "")
                Invalidate()
            End Set
        End Property

        ' index = row * Cols + col
        Public Function get_TextArray(ByVal index As Integer) As String
            CheckIndex(index)
            Return mCells(index \ ColCount)(index Mod ColCount)
        End Function

        Public Sub set_TextArray(ByVal index As Integer, ByVal value As String)
            CheckIndex(index)
            mCells(index \ ColCount)(index Mod ColCount) = If(value, "")
            Invalidate()
        End Sub

        Private Sub CheckIndex(ByVal index As Integer)
            If index < 0 Or index >= Rows * ColCount Then Throw New ArgumentOutOfRangeException("index", "Subscript out of range")
        End Sub

        ' Twips; 960 until set.
        Public Sub set_ColWidth(ByVal index As Integer, ByVal value As Integer)
            mColWidth(index) = value : Invalidate()
        End Sub

        ' flexAlign: 0-2 left (top, center, bottom), 3-5 center, 6-8 right, 9 general (text left,
        ' numbers right). The default is general.
        Public Sub set_ColAlignment(ByVal index As Integer, ByVal value As Short)
            mColAlign(index) = value : Invalidate()
        End Sub

        ' Formats only the current cell (otherwise it has its column's alignment). Clear removes it.
        Public WriteOnly Property CellAlignment As Short
            Set(ByVal value As Short)
                ' CellAlignment is write-only here, unlike MSFlexGrid, where it can also be read
                ' back for the current cell.
                mAlign(mRow)(mCol) = value : Invalidate()
            End Set
        End Property

        Private Function CellAlign(ByVal r As Integer, ByVal c As Integer) As Short
            Dim a As Short = mAlign(r)(c)
            If a >= 0 Then Return a
            If mColAlign.ContainsKey(c) Then Return mColAlign(c)
            Return AlignGeneral
        End Function

        ' Appends a row; tab-separated fields fill columns 0, 1, 2 ...
        Public Sub AddItem(ByVal item As String)
            ' The row is always appended at the end. MSFlexGrid's AddItem also takes an optional
            ' index for inserting at a given row, and this stub does not accept it.
            Dim t() As String = AppendRow()
            Dim parts() As String = If(item, "").Split(ControlChars.Tab)
            For i As Integer = 0 To Math.Min(parts.Length, ColCount) - 1
                t(i) = parts(i)
            Next
            UpdateScroll()
            Invalidate()
        End Sub

        ' Empties every cell, the fixed ones included, and drops cell formatting.
        Public Sub Clear()
            For i As Integer = 0 To mCells.Count - 1
                For c As Integer = 0 To ColCount - 1 : mCells(i)(c) = "" : mAlign(i)(c) = -1 : Next
            Next
            Invalidate()
        End Sub

        ' ---- geometry ----

        Private ReadOnly Property RowH As Integer
            Get
                Return Math.Max(16, Font.Height + 3)
            End Get
        End Property

        Private Function ColPx(ByVal c As Integer) As Integer
            Return CInt(If(mColWidth.ContainsKey(c), mColWidth(c), 960) / TwipsPerPixel)
        End Function

        ' Whole scrollable rows that fit under the fixed row.
        Private Function PageRows() As Integer
            Return Math.Max(1, (ClientSize.Height - 2 - RowH) \ RowH)
        End Function

        Private Sub UpdateScroll()
            Dim page As Integer = PageRows()
            Dim maxTop As Integer = Math.Max(1, Rows - page)
            If mTopRow > maxTop Then mTopRow = maxTop
            If mTopRow < 1 Then mTopRow = 1
            Dim need As Boolean = Rows - 1 > page
            mSyncing = True
            If need Then
                mBar.Minimum = 1
                mBar.Maximum = Rows - 1
                mBar.LargeChange = page
                mBar.SmallChange = 1
                mBar.Value = mTopRow
            End If
            If mBar.Visible <> need Then mBar.Visible = need
            mSyncing = False
        End Sub

        Private Sub mBar_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles mBar.ValueChanged
            If mSyncing Then Return
            TopRow = mBar.Value
        End Sub

        Private Sub EnsureVisible(ByVal r As Integer)
            If r < 1 Then Return
            Dim page As Integer = PageRows()
            If r < mTopRow Then
                mTopRow = r
            ElseIf r > mTopRow + page - 1 Then
                mTopRow = r - page + 1
            End If
            UpdateScroll()
        End Sub

        ' Row and column under a point, -1 when outside the cells. With clamp, a point outside
        ' gives the nearest scrollable cell (for dragging).
        Private Sub HitTest(ByVal x As Integer, ByVal y As Integer, ByRef r As Integer, ByRef c As Integer, ByVal clamp As Boolean)
            Dim h As Integer = RowH
            If y >= 1 And y < 1 + h And Not clamp Then
                r = 0
            ElseIf y < 1 + h Then
                r = If(clamp, mTopRow, -1)
            Else
                r = mTopRow + (y - 1 - h) \ h
                If r > Rows - 1 Then r = If(clamp, Rows - 1, -1)
            End If
            c = -1
            Dim left As Integer = 1
            For i As Integer = 0 To ColCount - 1
                Dim w As Integer = ColPx(i)
                If x >= left And x < left + w Then c = i : Exit For
                left += w
            Next
            If clamp Then
                If c < 0 Then c = If(x < 1, 1, ColCount - 1)
                r = Math.Max(1, r) : c = Math.Max(1, c)
            End If
        End Sub

        ' ---- drawing ----

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            Dim w As Integer = ClientSize.Width - If(mBar.Visible, mBar.Width, 0)
            g.Clear(SystemColors.AppWorkspace)
            Dim h As Integer = RowH
            Dim r1 As Integer = Math.Min(mRow, mRowSel), r2 As Integer = Math.Max(mRow, mRowSel)
            Dim c1 As Integer = Math.Min(mCol, mColSel), c2 As Integer = Math.Max(mCol, mColSel)
            Dim curRect As Rectangle = Rectangle.Empty
            Using gridPen As New Pen(Color.Silver), darkPen As New Pen(SystemColors.ControlDark),
                  lightPen As New Pen(SystemColors.ControlLightLight), selBrush As New SolidBrush(SystemColors.Highlight),
                  fixBrush As New SolidBrush(SystemColors.Control), backBrush As New SolidBrush(BackColor)
                Dim y As Integer = 1
                Dim r As Integer = 0
                While r < Rows And y < ClientSize.Height
                    Dim x As Integer = 1
                    For c As Integer = 0 To ColCount - 1
                        Dim cw As Integer = ColPx(c)
                        If cw > 0 And x < w Then
                            Dim rc As New Rectangle(x, y, cw, h)
                            ' Row 0 and column 0 are always drawn as fixed. MSFlexGrid has
                            ' FixedRows and FixedCols properties that change how many fixed rows
                            ' and columns there are, and this stub does not have them.
                            Dim fixedCell As Boolean = (r = 0 Or c = 0)
                            Dim isCur As Boolean = (r = mRow And c = mCol)
                            Dim sel As Boolean = Not fixedCell And Not isCur And r >= r1 And r <= r2 And c >= c1 And c <= c2
                            Dim fore As Color
                            If fixedCell Then
                                g.FillRectangle(fixBrush, rc) : fore = SystemColors.ControlText
                            ElseIf sel Then
                                g.FillRectangle(selBrush, rc) : fore = SystemColors.HighlightText
                            Else
                                g.FillRectangle(backBrush, rc) : fore = ForeColor
                            End If
                            DrawCellText(g, mCells(r)(c), CellAlign(r, c), rc, fore)
                            If fixedCell Then
                                g.DrawLine(lightPen, rc.Left, rc.Top, rc.Right - 2, rc.Top)
                                g.DrawLine(lightPen, rc.Left, rc.Top, rc.Left, rc.Bottom - 2)
                                g.DrawLine(darkPen, rc.Right - 1, rc.Top, rc.Right - 1, rc.Bottom - 1)
                                g.DrawLine(darkPen, rc.Left, rc.Bottom - 1, rc.Right - 1, rc.Bottom - 1)
                            Else
                                g.DrawLine(gridPen, rc.Right - 1, rc.Top, rc.Right - 1, rc.Bottom - 1)
                                g.DrawLine(gridPen, rc.Left, rc.Bottom - 1, rc.Right - 1, rc.Bottom - 1)
                            End If
                            If isCur Then curRect = rc
                        End If
                        x += cw
                    Next
                    y += h
                    r = If(r = 0, mTopRow, r + 1)
                End While
                If Not curRect.IsEmpty Then
                    Dim fr As New Rectangle(curRect.X, curRect.Y, curRect.Width - 2, curRect.Height - 2)
                    Using p As New Pen(If(Focused, SystemColors.ControlText, SystemColors.ControlDark))
                        p.DashStyle = Drawing2D.DashStyle.Dot
                        g.DrawRectangle(p, fr)
                    End Using
                End If
                g.DrawRectangle(darkPen, 0, 0, ClientSize.Width - 1, ClientSize.Height - 1)
            End Using
        End Sub

        Private Sub DrawCellText(ByVal g As Graphics, ByVal s As String, ByVal align As Short, ByVal rc As Rectangle, ByVal fore As Color)
            If s = "" Then Return
            Dim f As TextFormatFlags = TextFormatFlags.NoPrefix Or TextFormatFlags.SingleLine Or TextFormatFlags.NoPadding
            If align = AlignGeneral Then
                Dim d As Double
                align = If(Double.TryParse(s.Trim(), d), 7S, 1S)
            End If
            Select Case align \ 3
                Case 1 : f = f Or TextFormatFlags.HorizontalCenter
                Case 2 : f = f Or TextFormatFlags.Right
                Case Else : f = f Or TextFormatFlags.Left
            End Select
            Select Case align Mod 3
                Case 0 : f = f Or TextFormatFlags.Top
                Case 2 : f = f Or TextFormatFlags.Bottom
                Case Else : f = f Or TextFormatFlags.VerticalCenter
            End Select
            Dim tr As New Rectangle(rc.X + 2, rc.Y + 1, rc.Width - 5, rc.Height - 3)
            If tr.Width > 0 Then TextRenderer.DrawText(g, s, Font, tr, fore, f)
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            UpdateScroll()
            Invalidate()
        End Sub

        Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
            MyBase.OnFontChanged(e)
            UpdateScroll()
        End Sub

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            MyBase.OnGotFocus(e) : Invalidate()
        End Sub

        Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
            MyBase.OnLostFocus(e) : Invalidate()
        End Sub

        ' ---- moving the current cell ----

        ' Moves the current cell (LeaveCell first when it changes) or, with extend, the far corner
        ' of the selection. Never into the fixed row or column.
        Private Sub MoveTo(ByVal r As Integer, ByVal c As Integer, ByVal extend As Boolean)
            If Rows < 2 Then Return
            r = Math.Max(1, Math.Min(r, Rows - 1))
            c = Math.Max(1, Math.Min(c, ColCount - 1))
            If extend Then
                mRowSel = r : mColSel = c
            Else
                If r <> mRow Or c <> mCol Then RaiseEvent LeaveCell(Me, EventArgs.Empty)
                mRow = r : mCol = c : mRowSel = r : mColSel = c
            End If
            EnsureVisible(r)
            Invalidate()
        End Sub

        Private Shared Function ShiftBits(ByVal m As Keys) As Short
            Dim s As Short = 0
            If (m And Keys.Shift) <> 0 Then s = s Or 1S
            If (m And Keys.Control) <> 0 Then s = s Or 2S
            If (m And Keys.Alt) <> 0 Then s = s Or 4S
            Return s
        End Function

        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            If (keyData And Keys.Alt) = 0 Then
                Select Case keyData And Keys.KeyCode
                    Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.Enter, Keys.Tab,
                         Keys.PageUp, Keys.PageDown, Keys.Home, Keys.End, Keys.Escape
                        Return True
                End Select
            End If
            Return MyBase.IsInputKey(keyData)
        End Function

        ' Every character is the grid's (otherwise a plain letter would click a button with that
        ' mnemonic, e.g. "c" the form's "&Close").
        Protected Overrides Function IsInputChar(ByVal charCode As Char) As Boolean
            Return True
        End Function

        ' KeyDownEvent first; then the grid's own moves (arrows, Tab, PageUp/Down, Home/End; with
        ' Shift they extend the selection) unless the handler set keyCode to 0. Enter raises
        ' KeyPressEvent itself (13, or 10 with Ctrl) so it is the same on every platform.
        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            Dim a As New DMSFlexGridEvents_KeyDownEvent(CShort(e.KeyCode And Keys.KeyCode), ShiftBits(e.Modifiers))
            RaiseEvent KeyDownEvent(Me, a)
            If e.KeyCode = Keys.Enter Then e.SuppressKeyPress = True
            Dim ext As Boolean = (a.shift And 1) <> 0
            Dim ctl As Boolean = (a.shift And 2) <> 0
            Dim r As Integer = If(ext, mRowSel, mRow), c As Integer = If(ext, mColSel, mCol)
            Select Case a.keyCode
                Case 0
                Case Keys.Up : MoveTo(r - 1, c, ext) : e.Handled = True
                Case Keys.Down : MoveTo(r + 1, c, ext) : e.Handled = True
                Case Keys.Left : MoveTo(r, c - 1, ext) : e.Handled = True
                Case Keys.Right : MoveTo(r, c + 1, ext) : e.Handled = True
                Case Keys.PageUp : MoveTo(r - PageRows(), c, ext) : e.Handled = True
                Case Keys.PageDown : MoveTo(r + PageRows(), c, ext) : e.Handled = True
                Case Keys.Home : MoveTo(If(ctl, 1, r), 1, ext) : e.Handled = True
                Case Keys.End : MoveTo(If(ctl, Rows - 1, r), ColCount - 1, ext) : e.Handled = True
                Case Keys.Tab
                    r = mRow : c = mCol
                    If ext Then
                        c -= 1
                        If c < 1 And r > 1 Then c = ColCount - 1 : r -= 1
                    Else
                        c += 1
                        If c > ColCount - 1 And r < Rows - 1 Then c = 1 : r += 1
                    End If
                    MoveTo(r, c, False) : e.Handled = True
            End Select
            If e.KeyCode = Keys.Enter Then
                Dim p As New DMSFlexGridEvents_KeyPressEvent(If((e.Modifiers And Keys.Control) <> 0, 10S, 13S))
                RaiseEvent KeyPressEvent(Me, p)
            End If
        End Sub

        ' Characters, VB6 style: Ctrl+letter is its control code (Ctrl+C 3, Ctrl+V 22).
        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            Dim code As Integer = AscW(e.KeyChar)
            ' Enter is raised from OnKeyDown; Tab (a move) and Delete give no character.
            If code = 10 Or code = 13 Or code = 9 Or code = 127 Then e.Handled = True : Return
            Dim m As Keys = ModifierKeys
            If (m And Keys.Control) <> 0 And (m And Keys.Alt) = 0 And Char.IsLetter(e.KeyChar) And code < 128 Then code = code And 31
            If code > 32767 Then Return
            Dim a As New DMSFlexGridEvents_KeyPressEvent(CShort(code))
            RaiseEvent KeyPressEvent(Me, a)
            e.Handled = True
        End Sub

        ' ---- mouse ----

        ' Left button: a cell becomes current (LeaveCell first), Shift+click or a drag extends the
        ' selection, a click on the fixed column selects that row and on the fixed row that column.
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If CanFocus And Not Focused Then Focus()
            mDownOnGrid = True
            If e.Button <> MouseButtons.Left Then Return
            Dim r, c As Integer
            HitTest(e.X, e.Y, r, c, False)
            If r < 0 Or c < 0 Or Rows < 2 Then Return
            If r = 0 And c = 0 Then Return
            If r = 0 Then
                MoveTo(1, c, False) : mRowSel = Rows - 1
            ElseIf c = 0 Then
                MoveTo(r, 1, False) : mColSel = ColCount - 1
            ElseIf (ModifierKeys And Keys.Shift) <> 0 Then
                MoveTo(r, c, True) : mDragging = True
            Else
                MoveTo(r, c, False) : mDragging = True
            End If
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If Not mDragging Or (e.Button And MouseButtons.Left) = 0 Then Return
            Dim r, c As Integer
            If e.Y >= ClientSize.Height - 1 And mTopRow + PageRows() <= Rows - 1 Then
                r = mTopRow + PageRows() : HitTest(e.X, 1 + RowH, 0, c, True)
            ElseIf e.Y < 1 + RowH And mTopRow > 1 Then
                r = mTopRow - 1 : HitTest(e.X, 1 + RowH, 0, c, True)
            Else
                HitTest(e.X, e.Y, r, c, True)
            End If
            If r <> mRowSel Or c <> mColSel Then MoveTo(r, c, True)
        End Sub

        ' MouseUpEvent (VB6 button, shift, x and y in twips), then ClickEvent for the left button.
        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            mDragging = False
            If Not mDownOnGrid Then Return
            mDownOnGrid = False
            Dim b As Short = 0
            If e.Button = MouseButtons.Left Then b = 1
            If e.Button = MouseButtons.Right Then b = 2
            If e.Button = MouseButtons.Middle Then b = 4
            RaiseEvent MouseUpEvent(Me, New DMSFlexGridEvents_MouseUpEvent(b, ShiftBits(ModifierKeys), e.X * TwipsPerPixel, e.Y * TwipsPerPixel))
            If b = 1 Then RaiseEvent ClickEvent(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            TopRow = mTopRow - Math.Sign(e.Delta) * 3
        End Sub
    End Class
End Namespace
