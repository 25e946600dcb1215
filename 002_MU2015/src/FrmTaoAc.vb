' Builds a chord name from a root combo box and groups of option buttons, shows it in LblChStr,
' and on OK writes it into one cell of FrmChord's MSFlexGrid1. One shared instance is reached
' through DefInstance, and the caller's Tag on that instance says which column and row get the
' chord. TaoAcDangInit blocks every change handler from construction until Load, so setup code
' cannot rebuild the label early. Cancel, deactivation and lost focus all hide the form rather
' than close it, so the same instance and its selections are reused.
Imports VB = Microsoft.VisualBasic

Friend Class FrmTaoAc
	Inherits System.Windows.Forms.Form
	Private Shared m_vb6FormDefInstance As FrmTaoAc
	Private Shared m_InitializingDefInstance As Boolean

	''' <summary>
	''' Stays True from construction until FrmTaoAc_Load clears it. Every change handler exits at
	''' once while it is True, so setting CmbRoot.SelectedIndex during construction does not call
	''' CreateChStr before the form has loaded.
	''' </summary>
	Private TaoAcDangInit As Boolean = True

    Dim CallTag As String

    ''' <summary>
    ''' The new form becomes the shared default in two cases: when the DefInstance getter is
    ''' creating it, or when this type declares the assembly's entry point. The Try swallows any
    ''' failure of that reflection check.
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
        InitializeComponent()
        Form_Initialize_Renamed()
    End Sub

    ''' <summary>
    ''' Lazily creates a fresh form when none exists or the old one was disposed. The flag raised
    ''' around New makes the constructor adopt the new form as the default.
    ''' </summary>
    Public Shared Property DefInstance() As FrmTaoAc
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New FrmTaoAc()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As FrmTaoAc)
            m_vb6FormDefInstance = Value
        End Set
    End Property

    Private Sub CmbRoot_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbRoot.SelectedIndexChanged
        ' Skips the rebuild while the form is still initialising.
        If TaoAcDangInit Then Exit Sub
        Call CreateChStr()
    End Sub

    Private Sub CmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCancel.Click
        ' Hide keeps the instance alive, so the next DefInstance call returns it with the same
        ' selections.
        Me.Hide()
    End Sub

    Private Sub CmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOk.Click
        ' Ignores OK while grid data is busy; the form stays open.
        If [GLOBAL].MsDataIsBusy = True Then Exit Sub

        Dim iMaxIndex As Short

        Dim GID As String
        Dim GStr As String

        Dim MsRow As Short

        ' Tag is read from the default instance, not Me. Its first character picks the target
        ' column ("1" or "2"), the second is skipped, and the rest is the row index: "2,14" gives
        ' GID "2" and MsRow 14. A non-numeric remainder makes CShort throw.
        GID = DefInstance.Tag
        GID = VB.Left(GID, 1)

        MsRow = CShort(Mid(DefInstance.Tag, 3))

        ' iMaxIndex is the grid's last row index, and that row and any row beyond it are never
        ' written. Example: a grid of 20 rows gives 19, so MsRow 19 does nothing and the form
        ' stays visible.
        iMaxIndex = CShort(FrmChord.DefInstance.MSFlexGrid1.Rows - 1)

        If MsRow < iMaxIndex Then
            ' Rebuilds from the current controls first, because the label otherwise changes only
            ' through change events after Load.
            Call CreateChStr()

            GStr = Trim(Me.LblChStr.Text)
            If GID = "1" Then
                ' faIndex maps the row and column to a TextArray position. The grid colour then
                ' marks the list as changed and CmdSaveUsr is disabled. A GID other than "1" or
                ' "2" writes nothing, but the form is still hidden.
                Call FrmChord.DefInstance.MSFlexGrid1.set_TextArray(FrmChord.DefInstance.faIndex(MsRow, H1Col), GStr)
                FrmChord.DefInstance.MSFlexGrid1.ForeColor = System.Drawing.ColorTranslator.FromOle(ListChangedColor)
                FrmChord.DefInstance.CmdSaveUsr.Enabled = False
            ElseIf GID = "2" Then
                FrmChord.DefInstance.MSFlexGrid1.set_TextArray(FrmChord.DefInstance.faIndex(MsRow, H2Col), GStr)
                FrmChord.DefInstance.MSFlexGrid1.ForeColor = System.Drawing.ColorTranslator.FromOle(ListChangedColor)
                FrmChord.DefInstance.CmdSaveUsr.Enabled = False
            End If 'If GID = "1" Then
            Me.Hide()
        End If  'If MsRow < iMaxIndex Then
    End Sub

    Private Sub FrmTaoAc_Deactivate(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Deactivate
        ' The picker acts as a popup and hides as soon as another window is activated.
        Me.Hide()
    End Sub

    Private Sub Form_Initialize_Renamed()
        ' Runs inside the constructor while TaoAcDangInit is True, so selecting the first root
        ' does not build a chord string.
        Me.CmbRoot.SelectedIndex = 0
    End Sub

    Private Sub FrmTaoAc_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.LostFocus
        Me.Hide()
    End Sub


    ''' <summary>
    ''' Concatenates root, accidental, quality, extension, augmented fifth and flat fifth in that
    ''' order. Each group is empty when none of its options is checked. If several options in a
    ''' group are checked, the later check wins. Example: root "C" with OptSharp, OptMinor and
    ''' OptSeventh gives "C#m7". Items(SelectedIndex) throws if no root is selected.
    ''' </summary>
    Private Sub CreateChStr()
        Dim ChordStr As String
        Dim Aug5Str As String
        Dim Dim5Str As String
        Dim RootStr As String
        Dim SharpFlatStr As String
        Dim MajMinSusStr As String
        Dim OptionStr As String

        '--- Create ChStr :

        RootStr = Me.CmbRoot.Items(Me.CmbRoot.SelectedIndex)

        SharpFlatStr = ""
        If Me.OptSharp.Checked Then
            SharpFlatStr = "#"
        End If

        If Me.OptFlat.Checked Then
            SharpFlatStr = "b"
        End If

        MajMinSusStr = ""
        If Me.OptMajor.Checked Then
            MajMinSusStr = "M"
        End If

        If Me.OptMinor.Checked Then
            MajMinSusStr = "m"
        End If

        If Me.OptSus4.Checked Then
            MajMinSusStr = "s"
        End If

        If Me.OptDim.Checked Then
            MajMinSusStr = "o"
        End If

        OptionStr = ""
        If Me.OptSixth.Checked Then
            OptionStr = "6"
        End If

        If Me.OptSeventh.Checked Then
            OptionStr = "7"
        End If

        If Me.OptNineth.Checked Then
            OptionStr = "9"
        End If

        Aug5Str = ""
        If Me.OptAug5.Checked Then
            Aug5Str = "+"
        End If

        Dim5Str = ""
        If Me.OptDim5.Checked Then
            Dim5Str = "-"
        End If

        ChordStr = RootStr & SharpFlatStr & MajMinSusStr & OptionStr & Aug5Str & Dim5Str

        Me.LblChStr.Text = ChordStr
    End Sub


    Private Sub Opt2None_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Opt2None.CheckedChanged
        If TaoAcDangInit Then Exit Sub
        ' Rebuilds only for the button that becomes checked, so one rebuild happens per change
        ' instead of another for the button being unchecked. Checked is read late-bound from
        ' eventSender.
        If eventSender.Checked Then
            Call CreateChStr()
        End If
    End Sub

    Private Sub Opt3None_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Opt3None.CheckedChanged
        If TaoAcDangInit Then Exit Sub
        If eventSender.Checked Then
            Call CreateChStr()
        End If
    End Sub

    Private Sub Opt5None_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Opt5None.CheckedChanged
        If TaoAcDangInit Then Exit Sub
        If eventSender.Checked Then
            Call CreateChStr()
        End If
    End Sub

    Private Sub Opt6None_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Opt6None.CheckedChanged
        If TaoAcDangInit Then Exit Sub
        If eventSender.Checked Then
            Call CreateChStr()
        End If
    End Sub

    Private Sub OptAug5_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptAug5.CheckedChanged
        If TaoAcDangInit Then Exit Sub
        If eventSender.Checked Then
            ' If OptDim is also checked, checks Opt3None. That raises Opt3None's handler, which
            ' rebuilds first, and then this handler rebuilds again.
            If OptAug5.Checked = True Then
                If OptDim.Checked = True Then
                    Opt3None.Checked = True
                End If
            End If
            Call CreateChStr()
        End If
    End Sub

    Private Sub OptDim_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptDim.CheckedChanged
        If TaoAcDangInit Then Exit Sub
        If eventSender.Checked Then
            ' Checks Opt6None when the augmented or flat-fifth option is also on. Opt6None's own
            ' handler then rebuilds before the rebuild here.
            If OptDim.Checked = True Then
                If OptAug5.Checked = True Then
                    Opt6None.Checked = True
                End If
                If OptDim5.Checked = True Then
                    Opt6None.Checked = True
                End If
            End If
            Call CreateChStr()
        End If
    End Sub

    Private Sub OptDim5_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptDim5.CheckedChanged
        If TaoAcDangInit Then Exit Sub
        If eventSender.Checked Then
            ' Same pairing as the augmented-fifth handler: OptDim5 combined with OptDim causes
            ' Opt3None to be checked before the rebuild.
            If OptDim5.Checked = True Then
                If OptDim.Checked = True Then
                    Opt3None.Checked = True
                End If
            End If
            Call CreateChStr()
        End If
    End Sub

    Private Sub OptFlat_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptFlat.CheckedChanged
        If TaoAcDangInit Then Exit Sub
        If eventSender.Checked Then
            Call CreateChStr()
        End If
    End Sub

    Private Sub OptMajor_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptMajor.CheckedChanged
        If TaoAcDangInit Then Exit Sub
        If eventSender.Checked Then
            Call CreateChStr()
        End If
    End Sub

    Private Sub OptMinor_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptMinor.CheckedChanged
        If TaoAcDangInit Then Exit Sub
        If eventSender.Checked Then
            Call CreateChStr()
        End If
    End Sub

    Private Sub OptNineth_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptNineth.CheckedChanged
        If TaoAcDangInit Then Exit Sub
        If eventSender.Checked Then
            Call CreateChStr()
        End If
    End Sub

    Private Sub OptSeventh_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptSeventh.CheckedChanged
        If TaoAcDangInit Then Exit Sub
        If eventSender.Checked Then
            Call CreateChStr()
        End If
    End Sub

    Private Sub OptSharp_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptSharp.CheckedChanged
        If TaoAcDangInit Then Exit Sub
        If eventSender.Checked Then
            Call CreateChStr()
        End If
    End Sub

    Private Sub OptSixth_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptSixth.CheckedChanged
        If TaoAcDangInit Then Exit Sub
        If eventSender.Checked Then
            Call CreateChStr()
        End If
    End Sub

    Private Sub OptSus4_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptSus4.CheckedChanged
        If TaoAcDangInit Then Exit Sub
        If eventSender.Checked Then
            Call CreateChStr()
        End If
    End Sub

    Private Sub FrmTaoAc_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' From this point, changes to the combo box and option buttons refresh LblChStr at once.
        TaoAcDangInit = False
    End Sub
End Class
