<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDrFill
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
	
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDrFill))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.CmdCancel = New System.Windows.Forms.Button
		Me.PicStySwitch = New System.Windows.Forms.Panel
		Me.CmdSetSwPoint = New System.Windows.Forms.Button
		Me.CmbStyIds = New System.Windows.Forms.ComboBox
		Me.LblStySwitch = New System.Windows.Forms.Label
		Me.PicDrFills = New System.Windows.Forms.Panel
		Me.OptPause = New System.Windows.Forms.RadioButton
		Me.CmdMakeDr = New System.Windows.Forms.Button
		Me.OptDr2 = New System.Windows.Forms.RadioButton
		Me.OptIntro1 = New System.Windows.Forms.RadioButton
		Me.OptIntro2 = New System.Windows.Forms.RadioButton
		Me.OptNormal1 = New System.Windows.Forms.RadioButton
		Me.OptNormal2 = New System.Windows.Forms.RadioButton
		Me.OptDr1 = New System.Windows.Forms.RadioButton
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.PicStySwitch.SuspendLayout()
		Me.PicDrFills.SuspendLayout()
		Me.SuspendLayout()
		Me.CmdCancel.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(192, Byte), CType(192, Byte))
		Me.CmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.CmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdCancel.Location = New System.Drawing.Point(256, 232)
		Me.CmdCancel.Name = "CmdCancel"
		Me.CmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdCancel.Size = New System.Drawing.Size(81, 33)
		Me.CmdCancel.TabIndex = 0
		Me.CmdCancel.Text = "Cancel"
		Me.CmdCancel.UseVisualStyleBackColor = False
		Me.PicStySwitch.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(192, Byte), CType(192, Byte))
		Me.PicStySwitch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PicStySwitch.Controls.Add(Me.CmdSetSwPoint)
		Me.PicStySwitch.Controls.Add(Me.CmbStyIds)
		Me.PicStySwitch.Controls.Add(Me.LblStySwitch)
		Me.PicStySwitch.Cursor = System.Windows.Forms.Cursors.Default
		Me.PicStySwitch.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PicStySwitch.ForeColor = System.Drawing.SystemColors.WindowText
		Me.PicStySwitch.Location = New System.Drawing.Point(12, 24)
		Me.PicStySwitch.Name = "PicStySwitch"
		Me.PicStySwitch.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PicStySwitch.Size = New System.Drawing.Size(237, 37)
		Me.PicStySwitch.TabIndex = 1
		Me.CmdSetSwPoint.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(192, Byte), CType(192, Byte))
		Me.CmdSetSwPoint.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdSetSwPoint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmdSetSwPoint.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdSetSwPoint.Location = New System.Drawing.Point(152, 4)
		Me.CmdSetSwPoint.Name = "CmdSetSwPoint"
		Me.CmdSetSwPoint.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdSetSwPoint.Size = New System.Drawing.Size(77, 25)
		Me.CmdSetSwPoint.TabIndex = 3
		Me.CmdSetSwPoint.Text = "Set"
		Me.CmdSetSwPoint.UseVisualStyleBackColor = False
		Me.CmbStyIds.BackColor = System.Drawing.Color.White
		Me.CmbStyIds.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbStyIds.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbStyIds.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbStyIds.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbStyIds.IntegralHeight = False
		Me.CmbStyIds.Items.AddRange(New Object() {"1", "2", "3", "4", "5"})
		Me.CmbStyIds.Location = New System.Drawing.Point(116, 4)
		Me.CmbStyIds.Name = "CmbStyIds"
		Me.CmbStyIds.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbStyIds.Size = New System.Drawing.Size(33, 22)
		Me.CmbStyIds.TabIndex = 2
		Me.LblStySwitch.BackColor = System.Drawing.Color.Transparent
		Me.LblStySwitch.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblStySwitch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LblStySwitch.ForeColor = System.Drawing.SystemColors.WindowText
		Me.LblStySwitch.Location = New System.Drawing.Point(20, 8)
		Me.LblStySwitch.Name = "LblStySwitch"
		Me.LblStySwitch.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblStySwitch.Size = New System.Drawing.Size(93, 17)
		Me.LblStySwitch.TabIndex = 13
		Me.LblStySwitch.Text = "Switch style to :"
		Me.LblStySwitch.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'PicDrFills
		'
		Me.PicDrFills.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(192, Byte), CType(192, Byte))
		Me.PicDrFills.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PicDrFills.Controls.Add(Me.OptPause)
		Me.PicDrFills.Controls.Add(Me.CmdMakeDr)
		Me.PicDrFills.Controls.Add(Me.OptDr2)
		Me.PicDrFills.Controls.Add(Me.OptIntro1)
		Me.PicDrFills.Controls.Add(Me.OptIntro2)
		Me.PicDrFills.Controls.Add(Me.OptNormal1)
		Me.PicDrFills.Controls.Add(Me.OptNormal2)
		Me.PicDrFills.Controls.Add(Me.OptDr1)
		Me.PicDrFills.Cursor = System.Windows.Forms.Cursors.Default
		Me.PicDrFills.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PicDrFills.ForeColor = System.Drawing.SystemColors.WindowText
		Me.PicDrFills.Location = New System.Drawing.Point(12, 88)
		Me.PicDrFills.Name = "PicDrFills"
		Me.PicDrFills.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PicDrFills.Size = New System.Drawing.Size(237, 177)
		Me.PicDrFills.TabIndex = 4
		'
		'OptPause
		'
		Me.OptPause.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(192, Byte), CType(192, Byte))
		Me.OptPause.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.OptPause.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptPause.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OptPause.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptPause.Location = New System.Drawing.Point(44, 148)
		Me.OptPause.Name = "OptPause"
		Me.OptPause.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptPause.Size = New System.Drawing.Size(96, 21)
		Me.OptPause.TabIndex = 11
		Me.OptPause.TabStop = True
		Me.OptPause.Text = "Pause (9)"
		Me.OptPause.UseVisualStyleBackColor = False
		'
		'CmdMakeDr
		'
		Me.CmdMakeDr.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(192, Byte), CType(192, Byte))
		Me.CmdMakeDr.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdMakeDr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmdMakeDr.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdMakeDr.Location = New System.Drawing.Point(152, 4)
		Me.CmdMakeDr.Name = "CmdMakeDr"
		Me.CmdMakeDr.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdMakeDr.Size = New System.Drawing.Size(77, 165)
		Me.CmdMakeDr.TabIndex = 12
		Me.CmdMakeDr.Text = "Make"
		Me.CmdMakeDr.UseVisualStyleBackColor = False
		'
		'OptDr2
		'
		Me.OptDr2.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(192, Byte), CType(192, Byte))
		Me.OptDr2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.OptDr2.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptDr2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OptDr2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptDr2.Location = New System.Drawing.Point(44, 28)
		Me.OptDr2.Name = "OptDr2"
		Me.OptDr2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptDr2.Size = New System.Drawing.Size(96, 21)
		Me.OptDr2.TabIndex = 6
		Me.OptDr2.TabStop = True
		Me.OptDr2.Text = "Fill2 (7=>6)"
		Me.OptDr2.UseVisualStyleBackColor = False
		'
		'OptIntro1
		'
		Me.OptIntro1.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(192, Byte), CType(192, Byte))
		Me.OptIntro1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.OptIntro1.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptIntro1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OptIntro1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptIntro1.Location = New System.Drawing.Point(44, 52)
		Me.OptIntro1.Name = "OptIntro1"
		Me.OptIntro1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptIntro1.Size = New System.Drawing.Size(96, 21)
		Me.OptIntro1.TabIndex = 7
		Me.OptIntro1.TabStop = True
		Me.OptIntro1.Text = "Intro1 (4)"
		Me.OptIntro1.UseVisualStyleBackColor = False
		'
		'OptIntro2
		'
		Me.OptIntro2.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(192, Byte), CType(192, Byte))
		Me.OptIntro2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.OptIntro2.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptIntro2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OptIntro2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptIntro2.Location = New System.Drawing.Point(44, 76)
		Me.OptIntro2.Name = "OptIntro2"
		Me.OptIntro2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptIntro2.Size = New System.Drawing.Size(96, 21)
		Me.OptIntro2.TabIndex = 8
		Me.OptIntro2.TabStop = True
		Me.OptIntro2.Text = "Intro2 (3)"
		Me.OptIntro2.UseVisualStyleBackColor = False
		'
		'OptNormal1
		'
		Me.OptNormal1.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(192, Byte), CType(192, Byte))
		Me.OptNormal1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.OptNormal1.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptNormal1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OptNormal1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptNormal1.Location = New System.Drawing.Point(44, 100)
		Me.OptNormal1.Name = "OptNormal1"
		Me.OptNormal1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptNormal1.Size = New System.Drawing.Size(96, 21)
		Me.OptNormal1.TabIndex = 9
		Me.OptNormal1.TabStop = True
		Me.OptNormal1.Text = "Normal1 (0)"
		Me.OptNormal1.UseVisualStyleBackColor = False
		'
		'OptNormal2
		'
		Me.OptNormal2.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(192, Byte), CType(192, Byte))
		Me.OptNormal2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.OptNormal2.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptNormal2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OptNormal2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptNormal2.Location = New System.Drawing.Point(44, 124)
		Me.OptNormal2.Name = "OptNormal2"
		Me.OptNormal2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptNormal2.Size = New System.Drawing.Size(96, 21)
		Me.OptNormal2.TabIndex = 10
		Me.OptNormal2.TabStop = True
		Me.OptNormal2.Text = "Normal2 (5)"
		Me.OptNormal2.UseVisualStyleBackColor = False
		'
		'OptDr1
		'
		Me.OptDr1.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(192, Byte), CType(192, Byte))
		Me.OptDr1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.OptDr1.Checked = True
		Me.OptDr1.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptDr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OptDr1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptDr1.Location = New System.Drawing.Point(44, 4)
		Me.OptDr1.Name = "OptDr1"
		Me.OptDr1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptDr1.Size = New System.Drawing.Size(96, 21)
		Me.OptDr1.TabIndex = 5
		Me.OptDr1.TabStop = True
		Me.OptDr1.Text = "Fill1 (2=>1)"
		Me.OptDr1.UseVisualStyleBackColor = False
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Label2.Location = New System.Drawing.Point(16, 72)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(137, 17)
		Me.Label2.TabIndex = 15
		Me.Label2.Text = "Drum/Instrument modes :"
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Label1.Location = New System.Drawing.Point(16, 8)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(97, 17)
		Me.Label1.TabIndex = 14
		Me.Label1.Text = "Style switching :"
		'
		'FrmDrFill
		'
		Me.AcceptButton = Me.CmdCancel
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
		Me.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(192, Byte), CType(192, Byte))
		Me.CancelButton = Me.CmdCancel
		Me.CausesValidation = False
		Me.ClientSize = New System.Drawing.Size(343, 271)
		Me.ControlBox = False
		Me.Controls.Add(Me.CmdCancel)
		Me.Controls.Add(Me.PicStySwitch)
		Me.Controls.Add(Me.PicDrFills)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(174, 190)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FrmDrFill"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowIcon = False
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Drum Fill"
		Me.PicStySwitch.ResumeLayout(False)
		Me.PicDrFills.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents CmdCancel As System.Windows.Forms.Button
	Public WithEvents CmdSetSwPoint As System.Windows.Forms.Button
	Public WithEvents CmbStyIds As System.Windows.Forms.ComboBox
	Public WithEvents LblStySwitch As System.Windows.Forms.Label
	Public WithEvents PicStySwitch As System.Windows.Forms.Panel
	Public WithEvents OptPause As System.Windows.Forms.RadioButton
	Public WithEvents CmdMakeDr As System.Windows.Forms.Button
	Public WithEvents OptDr2 As System.Windows.Forms.RadioButton
	Public WithEvents OptIntro1 As System.Windows.Forms.RadioButton
	Public WithEvents OptIntro2 As System.Windows.Forms.RadioButton
	Public WithEvents OptNormal1 As System.Windows.Forms.RadioButton
	Public WithEvents OptNormal2 As System.Windows.Forms.RadioButton
	Public WithEvents OptDr1 As System.Windows.Forms.RadioButton
	Public WithEvents PicDrFills As System.Windows.Forms.Panel
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
#End Region 
End Class
