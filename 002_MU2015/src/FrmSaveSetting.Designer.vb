Partial Class FrmSaveSetting
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	Public WithEvents TxtSaveHelp As System.Windows.Forms.TextBox
	Public WithEvents TxtSettingPathName As System.Windows.Forms.TextBox
	Public WithEvents CmdSave As System.Windows.Forms.Button
	Public WithEvents CmdCancel As System.Windows.Forms.Button
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSaveSetting))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.TxtSaveHelp = New System.Windows.Forms.TextBox
		Me.TxtSettingPathName = New System.Windows.Forms.TextBox
		Me.CmdSave = New System.Windows.Forms.Button
		Me.CmdCancel = New System.Windows.Forms.Button
		Me.Label1 = New System.Windows.Forms.Label
		Me.SuspendLayout()
		'
		'TxtSaveHelp
		'
		Me.TxtSaveHelp.AcceptsReturn = True
		Me.TxtSaveHelp.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.TxtSaveHelp.CausesValidation = False
		Me.TxtSaveHelp.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtSaveHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtSaveHelp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.TxtSaveHelp.Location = New System.Drawing.Point(8, 48)
		Me.TxtSaveHelp.MaxLength = 0
		Me.TxtSaveHelp.Multiline = True
		Me.TxtSaveHelp.Name = "TxtSaveHelp"
		Me.TxtSaveHelp.ReadOnly = True
		Me.TxtSaveHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtSaveHelp.Size = New System.Drawing.Size(333, 101)
		Me.TxtSaveHelp.TabIndex = 3
		Me.TxtSaveHelp.TabStop = False
		Me.TxtSaveHelp.Text = resources.GetString("TxtSaveHelp.Text")
		'
		'TxtSettingPathName
		'
		Me.TxtSettingPathName.AcceptsReturn = True
		Me.TxtSettingPathName.BackColor = System.Drawing.Color.White
		Me.TxtSettingPathName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtSettingPathName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtSettingPathName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtSettingPathName.Location = New System.Drawing.Point(8, 24)
		Me.TxtSettingPathName.MaxLength = 256
		Me.TxtSettingPathName.Name = "TxtSettingPathName"
		Me.TxtSettingPathName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtSettingPathName.Size = New System.Drawing.Size(333, 21)
		Me.TxtSettingPathName.TabIndex = 0
		'
		'CmdSave
		'
		Me.CmdSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.CmdSave.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmdSave.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdSave.Location = New System.Drawing.Point(348, 72)
		Me.CmdSave.Name = "CmdSave"
		Me.CmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdSave.Size = New System.Drawing.Size(81, 77)
		Me.CmdSave.TabIndex = 1
		Me.CmdSave.Text = "Save"
		Me.CmdSave.UseVisualStyleBackColor = False
		'
		'CmdCancel
		'
		Me.CmdCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.CmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdCancel.Location = New System.Drawing.Point(348, 20)
		Me.CmdCancel.Name = "CmdCancel"
		Me.CmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdCancel.Size = New System.Drawing.Size(81, 49)
		Me.CmdCancel.TabIndex = 2
		Me.CmdCancel.Text = "Cancel"
		Me.CmdCancel.UseVisualStyleBackColor = False
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Label1.Location = New System.Drawing.Point(12, 8)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(185, 17)
		Me.Label1.TabIndex = 4
		Me.Label1.Text = "Type in a new Pathname to save:"
		'
		'FrmSaveSetting
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.CausesValidation = False
		Me.ClientSize = New System.Drawing.Size(437, 157)
		Me.ControlBox = False
		Me.Controls.Add(Me.TxtSaveHelp)
		Me.Controls.Add(Me.TxtSettingPathName)
		Me.Controls.Add(Me.CmdSave)
		Me.Controls.Add(Me.CmdCancel)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FrmSaveSetting"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowIcon = False
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Save as User Style (*.set)"
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
