' A pop-up form that edits one cell of the grid on FrmChord, taking the target row and column from
' its own Tag. Each time it is shown or activated, it parses the Tag into FillRow and FillCol and
' enables each button only for rows or columns it accepts. CmdMakeDr writes codes for the selected
' option, and CmdSetSwPoint writes the selected style number. Both mark the grid as changed,
' disable CmdSaveUsr and hide the form. The form also hides itself whenever it loses focus, and a
' shared DefInstance supplies the single instance.
Option Strict Off
Option Explicit On
Friend Class FrmDrFill
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Set only when the form is activated or shown; both button handlers rely on that parse having
	''' run first.
	''' </summary>
	Dim FillRow As Short
	Dim FillCol As Short
	
	
	Private Sub CmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCancel.Click
		DefInstance.Hide()
	End Sub
	
	Private Sub CmdMakeDr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdMakeDr.Click
		Dim RoR As Short
		Dim NewVal1 As String
		Dim NewVal2 As String
		
		If MsDataIsBusy Then Exit Sub
		RoR = FillRow
		
		' Row 0 and rows past the grid's last row are ignored.
		If RoR > FrmChord.DefInstance.MSFlexGrid1.Rows - 1 Or RoR < 1 Then Exit Sub
		
		If FillCol <> DrCol And FillCol <> InCol Then Exit Sub
		
		'change bottom band style boxes
		NewVal1 = ""
		NewVal2 = ""
		' The checks run in sequence, so the last checked option wins. If no option is checked,
		' nothing is written, but the grid is still recoloured and the form still hides.
		If OptDr1.Checked = True Then
			NewVal1 = "2"
			NewVal2 = "1"
		End If
		If OptDr2.Checked = True Then
			NewVal1 = "7"
			NewVal2 = "6"
		End If
		If OptIntro1.Checked = True Then
			NewVal1 = ""
			NewVal2 = "4"
		End If
		If OptIntro2.Checked = True Then
			NewVal1 = ""
			NewVal2 = "3"
		End If
		If OptNormal1.Checked = True Then
			NewVal1 = ""
			NewVal2 = "0"
		End If
		If OptNormal2.Checked = True Then
			NewVal1 = ""
			NewVal2 = "5"
		End If
		If OptPause.Checked = True Then
			NewVal1 = ""
			NewVal2 = "9"
		End If
		
		If NewVal2 <> "" Then
			FrmChord.DefInstance.MSFlexGrid1.set_TextArray(FrmChord.DefInstance.faIndex(RoR, FillCol), NewVal2)
		End If
		' NewVal1 goes into the row above. For example, OptDr1 at row 5 puts "1" in row 5 and "2"
		' in row 4, and row 1 gets only NewVal2.
		If NewVal1 <> "" AndAlso RoR > 1 Then
			FrmChord.DefInstance.MSFlexGrid1.set_TextArray(FrmChord.DefInstance.faIndex((RoR - 1), FillCol), NewVal1)
		End If

		FrmChord.DefInstance.MSFlexGrid1.ForeColor = System.Drawing.ColorTranslator.FromOle(ListChangedColor)
		FrmChord.DefInstance.CmdSaveUsr.Enabled = False
		Me.Hide()
	End Sub
	
	Private Sub CmdSetSwPoint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSetSwPoint.Click
		Dim StyId As Short
		Dim RoR As Short
		
		If MsDataIsBusy Then Exit Sub
		
		RoR = FillRow
		
		' There is no lower bound here; rows below 2 are blocked only by the button being
		' disabled.
		If RoR >= FrmChord.DefInstance.MSFlexGrid1.Rows - 1 Then Exit Sub
		
		' Index 0 gives style id 1.
		StyId = CmbStyIds.SelectedIndex + 1
		FrmChord.DefInstance.MSFlexGrid1.set_TextArray(FrmChord.DefInstance.faIndex(RoR, StCol), CStr(StyId))
		FrmChord.DefInstance.MSFlexGrid1.ForeColor = System.Drawing.ColorTranslator.FromOle(ListChangedColor)
		FrmChord.DefInstance.CmdSaveUsr.Enabled = False
		Me.Hide()
	End Sub
	
	' Also on VisibleChanged: under Mono without a window manager a shown form is never activated.
	Private Sub FrmDrFill_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated, MyBase.VisibleChanged
		Dim TagStr As String
		Dim sRow As String
		Dim sCol As String
		Dim SwRowEnd As Short
		
		' Tag layout: characters 1 to 3 hold the row and characters 5 to 6 the column. For
		' example, "012,03" gives FillRow 12 and FillCol 3.
		TagStr = Trim(CStr(DefInstance.Tag))
		
		If TagStr = "" Then Exit Sub
		
		SwRowEnd = ListMsCnt - 1
		' A non-numeric Tag makes CShort fail, which jumps to L0.
		On Error GoTo L0
		sRow = Microsoft.VisualBasic.Left(TagStr, 3)
		sCol = Mid(TagStr, 5, 2)

		FillRow = CShort(sRow)
		FillCol = CShort(sCol)
		On Error GoTo 0

		' With ListMsCnt = 10, SwRowEnd is 9, so only rows 2 to 8 enable the button.
		If (FillRow < 2) Or (FillRow >= SwRowEnd) Then
			CmdSetSwPoint.Enabled = False
		Else
			CmdSetSwPoint.Enabled = True
		End If

		If (FillCol <> DrCol) And (FillCol <> InCol) Then
			CmdMakeDr.Enabled = False
		Else
			CmdMakeDr.Enabled = True
		End If
		Exit Sub
L0:
		Me.Hide()
		MsgBox("Invalid Tag in call to Drum Wizard.", MsgBoxStyle.Critical)
	End Sub

	''' <summary>
	''' Losing focus in any way closes the pop-up, leaving FillRow and FillCol to be re-parsed the
	''' next time it is shown.
	''' </summary>
	Private Sub FrmDrFill_Deactivate(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Deactivate
		Me.Hide()
	End Sub
	
	Private Sub Form_Initialize_Renamed()
		CmbStyIds.SelectedIndex = 0
	End Sub
	
	Private Sub FrmDrFill_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.LostFocus
		Me.Hide()
		
	End Sub
	
	Public Sub New()
		MyBase.New()
		' The first instance becomes the default, whether it is created through DefInstance or is
		' the start-up form.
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
		Form_Initialize_Renamed()
	End Sub
	
	Private Shared m_vb6FormDefInstance As FrmDrFill
	Public Shared Property DefInstance() As FrmDrFill
		Get
			' A disposed default is replaced. The flag lets the constructor register the new
			' instance.
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New FrmDrFill
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set
			m_vb6FormDefInstance = Value
		End Set
	End Property
	Private Shared m_InitializingDefInstance As Boolean
End Class
