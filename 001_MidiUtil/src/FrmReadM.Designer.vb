<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FrmReadM
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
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
	'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents TxtReadme As System.Windows.Forms.TextBox
    Friend WithEvents LblTest As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmReadM))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TxtReadme = New System.Windows.Forms.TextBox
        Me.LblTest = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 2000
        '
        'TxtReadme
        '
        Me.TxtReadme.AcceptsReturn = True
        Me.TxtReadme.BackColor = System.Drawing.SystemColors.Window
        Me.TxtReadme.CausesValidation = False
        Me.TxtReadme.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TxtReadme.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtReadme.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtReadme.Location = New System.Drawing.Point(4, 4)
        Me.TxtReadme.MaxLength = 0
        Me.TxtReadme.Multiline = True
        Me.TxtReadme.Name = "TxtReadme"
        Me.TxtReadme.ReadOnly = True
        Me.TxtReadme.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtReadme.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtReadme.Size = New System.Drawing.Size(412, 233)
        Me.TxtReadme.TabIndex = 0
        Me.TxtReadme.TabStop = False
        Me.TxtReadme.Text = resources.GetString("TxtReadme.Text")
        '
        'LblTest
        '
        Me.LblTest.Location = New System.Drawing.Point(116, 272)
        Me.LblTest.Name = "LblTest"
        Me.LblTest.Size = New System.Drawing.Size(164, 16)
        Me.LblTest.TabIndex = 1
        Me.LblTest.Visible = False
        '
        'FrmReadM
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(419, 243)
        Me.Controls.Add(Me.LblTest)
        Me.Controls.Add(Me.TxtReadme)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmReadM"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Read Me First"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
