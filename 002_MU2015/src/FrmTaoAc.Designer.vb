Partial Class FrmTaoAc
#Region "Windows Form Designer generated code "
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTaoAc))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.PicAug = New System.Windows.Forms.Panel()
		Me.OptDim5 = New System.Windows.Forms.RadioButton()
		Me.Opt6None = New System.Windows.Forms.RadioButton()
		Me.OptAug5 = New System.Windows.Forms.RadioButton()
		Me.Pic679 = New System.Windows.Forms.Panel()
		Me.OptNineth = New System.Windows.Forms.RadioButton()
		Me.OptSeventh = New System.Windows.Forms.RadioButton()
		Me.OptSixth = New System.Windows.Forms.RadioButton()
		Me.Opt5None = New System.Windows.Forms.RadioButton()
		Me.PicMajMinSus = New System.Windows.Forms.Panel()
		Me.OptDim = New System.Windows.Forms.RadioButton()
		Me.OptMajor = New System.Windows.Forms.RadioButton()
		Me.OptMinor = New System.Windows.Forms.RadioButton()
		Me.OptSus4 = New System.Windows.Forms.RadioButton()
		Me.Opt3None = New System.Windows.Forms.RadioButton()
		Me.PicFlatSharp = New System.Windows.Forms.Panel()
		Me.Opt2None = New System.Windows.Forms.RadioButton()
		Me.OptSharp = New System.Windows.Forms.RadioButton()
		Me.OptFlat = New System.Windows.Forms.RadioButton()
		Me.CmbRoot = New System.Windows.Forms.ComboBox()
		Me.CmdCancel = New System.Windows.Forms.Button()
		Me.CmdOk = New System.Windows.Forms.Button()
		Me.LblAug = New System.Windows.Forms.Label()
		Me.LblChordNo = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me._Line1_1 = New System.Windows.Forms.Label()
		Me._Line1_0 = New System.Windows.Forms.Label()
		Me.LblChStr = New System.Windows.Forms.Label()
		Me.Lbl679 = New System.Windows.Forms.Label()
		Me.LblMjMn = New System.Windows.Forms.Label()
		Me.LblFlSh = New System.Windows.Forms.Label()
		Me.LblRoot = New System.Windows.Forms.Label()
		Me._Shape1_0 = New System.Windows.Forms.Label()
		Me._Shape1_1 = New System.Windows.Forms.Label()
		Me.PicAug.SuspendLayout()
		Me.Pic679.SuspendLayout()
		Me.PicMajMinSus.SuspendLayout()
		Me.PicFlatSharp.SuspendLayout()
		Me.SuspendLayout()
		'
		'PicAug
		'
		Me.PicAug.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.PicAug.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PicAug.Controls.Add(Me.OptDim5)
		Me.PicAug.Controls.Add(Me.Opt6None)
		Me.PicAug.Controls.Add(Me.OptAug5)
		Me.PicAug.Cursor = System.Windows.Forms.Cursors.Default
		Me.PicAug.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PicAug.ForeColor = System.Drawing.SystemColors.WindowText
		Me.PicAug.Location = New System.Drawing.Point(64, 284)
		Me.PicAug.Name = "PicAug"
		Me.PicAug.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PicAug.Size = New System.Drawing.Size(249, 25)
		Me.PicAug.TabIndex = 21
		'
		'OptDim5
		'
		Me.OptDim5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.OptDim5.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptDim5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OptDim5.ForeColor = System.Drawing.Color.Black
		Me.OptDim5.Location = New System.Drawing.Point(168, 4)
		Me.OptDim5.Name = "OptDim5"
		Me.OptDim5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptDim5.Size = New System.Drawing.Size(69, 17)
		Me.OptDim5.TabIndex = 15
		Me.OptDim5.TabStop = True
		Me.OptDim5.Text = "- = Dim5"
		Me.OptDim5.UseVisualStyleBackColor = False
		'
		'Opt6None
		'
		Me.Opt6None.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.Opt6None.Checked = True
		Me.Opt6None.Cursor = System.Windows.Forms.Cursors.Default
		Me.Opt6None.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Opt6None.ForeColor = System.Drawing.Color.Black
		Me.Opt6None.Location = New System.Drawing.Point(4, 4)
		Me.Opt6None.Name = "Opt6None"
		Me.Opt6None.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Opt6None.Size = New System.Drawing.Size(61, 17)
		Me.Opt6None.TabIndex = 13
		Me.Opt6None.TabStop = True
		Me.Opt6None.Text = "None"
		Me.Opt6None.UseVisualStyleBackColor = False
		'
		'OptAug5
		'
		Me.OptAug5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.OptAug5.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptAug5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OptAug5.ForeColor = System.Drawing.Color.Black
		Me.OptAug5.Location = New System.Drawing.Point(72, 4)
		Me.OptAug5.Name = "OptAug5"
		Me.OptAug5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptAug5.Size = New System.Drawing.Size(73, 17)
		Me.OptAug5.TabIndex = 14
		Me.OptAug5.TabStop = True
		Me.OptAug5.Text = "+ = Aug5"
		Me.OptAug5.UseVisualStyleBackColor = False
		'
		'Pic679
		'
		Me.Pic679.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.Pic679.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Pic679.Controls.Add(Me.OptNineth)
		Me.Pic679.Controls.Add(Me.OptSeventh)
		Me.Pic679.Controls.Add(Me.OptSixth)
		Me.Pic679.Controls.Add(Me.Opt5None)
		Me.Pic679.Cursor = System.Windows.Forms.Cursors.Default
		Me.Pic679.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Pic679.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Pic679.Location = New System.Drawing.Point(16, 228)
		Me.Pic679.Name = "Pic679"
		Me.Pic679.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Pic679.Size = New System.Drawing.Size(345, 25)
		Me.Pic679.TabIndex = 20
		'
		'OptNineth
		'
		Me.OptNineth.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.OptNineth.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptNineth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OptNineth.ForeColor = System.Drawing.Color.Black
		Me.OptNineth.Location = New System.Drawing.Point(256, 4)
		Me.OptNineth.Name = "OptNineth"
		Me.OptNineth.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptNineth.Size = New System.Drawing.Size(77, 17)
		Me.OptNineth.TabIndex = 12
		Me.OptNineth.TabStop = True
		Me.OptNineth.Text = "9 = Add9"
		Me.OptNineth.UseVisualStyleBackColor = False
		'
		'OptSeventh
		'
		Me.OptSeventh.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.OptSeventh.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptSeventh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OptSeventh.ForeColor = System.Drawing.Color.Black
		Me.OptSeventh.Location = New System.Drawing.Point(164, 4)
		Me.OptSeventh.Name = "OptSeventh"
		Me.OptSeventh.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptSeventh.Size = New System.Drawing.Size(85, 17)
		Me.OptSeventh.TabIndex = 11
		Me.OptSeventh.TabStop = True
		Me.OptSeventh.Text = "7 = Add7"
		Me.OptSeventh.UseVisualStyleBackColor = False
		'
		'OptSixth
		'
		Me.OptSixth.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.OptSixth.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptSixth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OptSixth.ForeColor = System.Drawing.Color.Black
		Me.OptSixth.Location = New System.Drawing.Point(72, 4)
		Me.OptSixth.Name = "OptSixth"
		Me.OptSixth.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptSixth.Size = New System.Drawing.Size(77, 17)
		Me.OptSixth.TabIndex = 10
		Me.OptSixth.TabStop = True
		Me.OptSixth.Text = "6 = Add6"
		Me.OptSixth.UseVisualStyleBackColor = False
		'
		'Opt5None
		'
		Me.Opt5None.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.Opt5None.Checked = True
		Me.Opt5None.Cursor = System.Windows.Forms.Cursors.Default
		Me.Opt5None.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Opt5None.ForeColor = System.Drawing.Color.Black
		Me.Opt5None.Location = New System.Drawing.Point(4, 4)
		Me.Opt5None.Name = "Opt5None"
		Me.Opt5None.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Opt5None.Size = New System.Drawing.Size(61, 17)
		Me.Opt5None.TabIndex = 9
		Me.Opt5None.TabStop = True
		Me.Opt5None.Text = "None"
		Me.Opt5None.UseVisualStyleBackColor = False
		'
		'PicMajMinSus
		'
		Me.PicMajMinSus.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.PicMajMinSus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PicMajMinSus.Controls.Add(Me.OptDim)
		Me.PicMajMinSus.Controls.Add(Me.OptMajor)
		Me.PicMajMinSus.Controls.Add(Me.OptMinor)
		Me.PicMajMinSus.Controls.Add(Me.OptSus4)
		Me.PicMajMinSus.Controls.Add(Me.Opt3None)
		Me.PicMajMinSus.Cursor = System.Windows.Forms.Cursors.Default
		Me.PicMajMinSus.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PicMajMinSus.ForeColor = System.Drawing.SystemColors.WindowText
		Me.PicMajMinSus.Location = New System.Drawing.Point(16, 144)
		Me.PicMajMinSus.Name = "PicMajMinSus"
		Me.PicMajMinSus.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PicMajMinSus.Size = New System.Drawing.Size(345, 53)
		Me.PicMajMinSus.TabIndex = 19
		'
		'OptDim
		'
		Me.OptDim.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.OptDim.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptDim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OptDim.ForeColor = System.Drawing.Color.Black
		Me.OptDim.Location = New System.Drawing.Point(164, 28)
		Me.OptDim.Name = "OptDim"
		Me.OptDim.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptDim.Size = New System.Drawing.Size(101, 17)
		Me.OptDim.TabIndex = 8
		Me.OptDim.TabStop = True
		Me.OptDim.Text = " o = Diminished"
		Me.OptDim.UseVisualStyleBackColor = False
		'
		'OptMajor
		'
		Me.OptMajor.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.OptMajor.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptMajor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OptMajor.ForeColor = System.Drawing.Color.Black
		Me.OptMajor.Location = New System.Drawing.Point(72, 4)
		Me.OptMajor.Name = "OptMajor"
		Me.OptMajor.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptMajor.Size = New System.Drawing.Size(81, 17)
		Me.OptMajor.TabIndex = 5
		Me.OptMajor.TabStop = True
		Me.OptMajor.Text = "M = Major"
		Me.OptMajor.UseVisualStyleBackColor = False
		'
		'OptMinor
		'
		Me.OptMinor.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.OptMinor.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptMinor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OptMinor.ForeColor = System.Drawing.Color.Black
		Me.OptMinor.Location = New System.Drawing.Point(164, 4)
		Me.OptMinor.Name = "OptMinor"
		Me.OptMinor.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptMinor.Size = New System.Drawing.Size(81, 17)
		Me.OptMinor.TabIndex = 6
		Me.OptMinor.TabStop = True
		Me.OptMinor.Text = "m = Minor"
		Me.OptMinor.UseVisualStyleBackColor = False
		'
		'OptSus4
		'
		Me.OptSus4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.OptSus4.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptSus4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OptSus4.ForeColor = System.Drawing.Color.Black
		Me.OptSus4.Location = New System.Drawing.Point(256, 4)
		Me.OptSus4.Name = "OptSus4"
		Me.OptSus4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptSus4.Size = New System.Drawing.Size(73, 17)
		Me.OptSus4.TabIndex = 7
		Me.OptSus4.TabStop = True
		Me.OptSus4.Text = "s = Sus4"
		Me.OptSus4.UseVisualStyleBackColor = False
		'
		'Opt3None
		'
		Me.Opt3None.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.Opt3None.Checked = True
		Me.Opt3None.Cursor = System.Windows.Forms.Cursors.Default
		Me.Opt3None.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Opt3None.ForeColor = System.Drawing.Color.Black
		Me.Opt3None.Location = New System.Drawing.Point(4, 4)
		Me.Opt3None.Name = "Opt3None"
		Me.Opt3None.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Opt3None.Size = New System.Drawing.Size(61, 17)
		Me.Opt3None.TabIndex = 4
		Me.Opt3None.TabStop = True
		Me.Opt3None.Text = "None"
		Me.Opt3None.UseVisualStyleBackColor = False
		'
		'PicFlatSharp
		'
		Me.PicFlatSharp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.PicFlatSharp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PicFlatSharp.Controls.Add(Me.Opt2None)
		Me.PicFlatSharp.Controls.Add(Me.OptSharp)
		Me.PicFlatSharp.Controls.Add(Me.OptFlat)
		Me.PicFlatSharp.Cursor = System.Windows.Forms.Cursors.Default
		Me.PicFlatSharp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PicFlatSharp.ForeColor = System.Drawing.SystemColors.WindowText
		Me.PicFlatSharp.Location = New System.Drawing.Point(64, 88)
		Me.PicFlatSharp.Name = "PicFlatSharp"
		Me.PicFlatSharp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PicFlatSharp.Size = New System.Drawing.Size(249, 25)
		Me.PicFlatSharp.TabIndex = 18
		'
		'Opt2None
		'
		Me.Opt2None.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.Opt2None.Checked = True
		Me.Opt2None.Cursor = System.Windows.Forms.Cursors.Default
		Me.Opt2None.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Opt2None.ForeColor = System.Drawing.Color.Black
		Me.Opt2None.Location = New System.Drawing.Point(4, 4)
		Me.Opt2None.Name = "Opt2None"
		Me.Opt2None.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Opt2None.Size = New System.Drawing.Size(61, 17)
		Me.Opt2None.TabIndex = 1
		Me.Opt2None.TabStop = True
		Me.Opt2None.Text = "None"
		Me.Opt2None.UseVisualStyleBackColor = False
		'
		'OptSharp
		'
		Me.OptSharp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.OptSharp.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptSharp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OptSharp.ForeColor = System.Drawing.Color.Black
		Me.OptSharp.Location = New System.Drawing.Point(72, 4)
		Me.OptSharp.Name = "OptSharp"
		Me.OptSharp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptSharp.Size = New System.Drawing.Size(81, 17)
		Me.OptSharp.TabIndex = 2
		Me.OptSharp.TabStop = True
		Me.OptSharp.Text = "# = Sharp"
		Me.OptSharp.UseVisualStyleBackColor = False
		'
		'OptFlat
		'
		Me.OptFlat.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.OptFlat.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptFlat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OptFlat.ForeColor = System.Drawing.Color.Black
		Me.OptFlat.Location = New System.Drawing.Point(168, 4)
		Me.OptFlat.Name = "OptFlat"
		Me.OptFlat.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptFlat.Size = New System.Drawing.Size(69, 17)
		Me.OptFlat.TabIndex = 3
		Me.OptFlat.TabStop = True
		Me.OptFlat.Text = "b = Flat"
		Me.OptFlat.UseVisualStyleBackColor = False
		'
		'CmbRoot
		'
		Me.CmbRoot.BackColor = System.Drawing.Color.White
		Me.CmbRoot.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbRoot.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbRoot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbRoot.ForeColor = System.Drawing.Color.Black
		Me.CmbRoot.Items.AddRange(New Object(){"A", "B", "C", "D", "E", "F", "G"})
		Me.CmbRoot.Location = New System.Drawing.Point(164, 36)
		Me.CmbRoot.Name = "CmbRoot"
		Me.CmbRoot.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbRoot.Size = New System.Drawing.Size(49, 21)
		Me.CmbRoot.TabIndex = 0
		'
		'CmdCancel
		'
		Me.CmdCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.CmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.CmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdCancel.Location = New System.Drawing.Point(376, 156)
		Me.CmdCancel.Name = "CmdCancel"
		Me.CmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdCancel.Size = New System.Drawing.Size(81, 29)
		Me.CmdCancel.TabIndex = 17
		Me.CmdCancel.Text = "Cancel"
		Me.CmdCancel.UseVisualStyleBackColor = False
		'
		'CmdOk
		'
		Me.CmdOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.CmdOk.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmdOk.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdOk.Location = New System.Drawing.Point(376, 240)
		Me.CmdOk.Name = "CmdOk"
		Me.CmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdOk.Size = New System.Drawing.Size(81, 33)
		Me.CmdOk.TabIndex = 16
		Me.CmdOk.Text = "Ok"
		Me.CmdOk.UseVisualStyleBackColor = False
		'
		'LblAug
		'
		Me.LblAug.BackColor = System.Drawing.Color.Transparent
		Me.LblAug.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblAug.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LblAug.ForeColor = System.Drawing.SystemColors.WindowText
		Me.LblAug.Location = New System.Drawing.Point(16, 268)
		Me.LblAug.Name = "LblAug"
		Me.LblAug.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblAug.Size = New System.Drawing.Size(345, 17)
		Me.LblAug.TabIndex = 29
		Me.LblAug.Text = "Options 5 - Augmented5/Diminished5 :"
		Me.LblAug.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'LblChordNo
		'
		Me.LblChordNo.BackColor = System.Drawing.Color.Transparent
		Me.LblChordNo.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblChordNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LblChordNo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.LblChordNo.Location = New System.Drawing.Point(376, 200)
		Me.LblChordNo.Name = "LblChordNo"
		Me.LblChordNo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblChordNo.Size = New System.Drawing.Size(81, 17)
		Me.LblChordNo.TabIndex = 28
		Me.LblChordNo.Text = "Chord"
		Me.LblChordNo.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label2.Location = New System.Drawing.Point(8, 336)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(449, 44)
		Me.Label2.TabIndex = 27
		Me.Label2.Text = "Tips: This dialog appears to help you compose a chord string recognized by Ak Mid" & _
    "i Composer. Just select options 1,2,3,4 and/or 5 and then click <Ok> to accept t" & _
    "he chord string."
		'
		'_Line1_1
		'
		Me._Line1_1.BackColor = System.Drawing.Color.White
		Me._Line1_1.Location = New System.Drawing.Point(8, 329)
		Me._Line1_1.Name = "_Line1_1"
		Me._Line1_1.Size = New System.Drawing.Size(448, 1)
		Me._Line1_1.TabIndex = 30
		'
		'_Line1_0
		'
		Me._Line1_0.BackColor = System.Drawing.SystemColors.WindowText
		Me._Line1_0.Location = New System.Drawing.Point(8, 328)
		Me._Line1_0.Name = "_Line1_0"
		Me._Line1_0.Size = New System.Drawing.Size(448, 1)
		Me._Line1_0.TabIndex = 31
		'
		'LblChStr
		'
		Me.LblChStr.BackColor = System.Drawing.Color.Black
		Me.LblChStr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.LblChStr.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblChStr.ForeColor = System.Drawing.Color.Cyan
		Me.LblChStr.Location = New System.Drawing.Point(376, 220)
		Me.LblChStr.Name = "LblChStr"
		Me.LblChStr.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblChStr.Size = New System.Drawing.Size(81, 17)
		Me.LblChStr.TabIndex = 26
		Me.LblChStr.Text = "C#M7"
		Me.LblChStr.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Lbl679
		'
		Me.Lbl679.BackColor = System.Drawing.Color.Transparent
		Me.Lbl679.Cursor = System.Windows.Forms.Cursors.Default
		Me.Lbl679.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Lbl679.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Lbl679.Location = New System.Drawing.Point(16, 212)
		Me.Lbl679.Name = "Lbl679"
		Me.Lbl679.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Lbl679.Size = New System.Drawing.Size(345, 17)
		Me.Lbl679.TabIndex = 25
		Me.Lbl679.Text = "Options 4 - Add6/ Add7/ Add9 :"
		Me.Lbl679.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'LblMjMn
		'
		Me.LblMjMn.BackColor = System.Drawing.Color.Transparent
		Me.LblMjMn.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblMjMn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LblMjMn.ForeColor = System.Drawing.SystemColors.WindowText
		Me.LblMjMn.Location = New System.Drawing.Point(16, 128)
		Me.LblMjMn.Name = "LblMjMn"
		Me.LblMjMn.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblMjMn.Size = New System.Drawing.Size(345, 17)
		Me.LblMjMn.TabIndex = 24
		Me.LblMjMn.Text = "Options 3 - Major/Minor/Sus4/Diminished :"
		Me.LblMjMn.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'LblFlSh
		'
		Me.LblFlSh.BackColor = System.Drawing.Color.Transparent
		Me.LblFlSh.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblFlSh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LblFlSh.ForeColor = System.Drawing.SystemColors.WindowText
		Me.LblFlSh.Location = New System.Drawing.Point(16, 72)
		Me.LblFlSh.Name = "LblFlSh"
		Me.LblFlSh.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblFlSh.Size = New System.Drawing.Size(345, 17)
		Me.LblFlSh.TabIndex = 23
		Me.LblFlSh.Text = "Options 2 - Flat/Sharp :"
		Me.LblFlSh.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'LblRoot
		'
		Me.LblRoot.BackColor = System.Drawing.Color.Transparent
		Me.LblRoot.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblRoot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LblRoot.ForeColor = System.Drawing.SystemColors.WindowText
		Me.LblRoot.Location = New System.Drawing.Point(16, 20)
		Me.LblRoot.Name = "LblRoot"
		Me.LblRoot.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblRoot.Size = New System.Drawing.Size(345, 17)
		Me.LblRoot.TabIndex = 22
		Me.LblRoot.Text = "Options 1 - Root :"
		Me.LblRoot.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_Shape1_0
		'
		Me._Shape1_0.BackColor = System.Drawing.Color.Transparent
		Me._Shape1_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._Shape1_0.Location = New System.Drawing.Point(8, 4)
		Me._Shape1_0.Name = "_Shape1_0"
		Me._Shape1_0.Size = New System.Drawing.Size(361, 317)
		Me._Shape1_0.TabIndex = 32
		'
		'_Shape1_1
		'
		Me._Shape1_1.BackColor = System.Drawing.Color.Transparent
		Me._Shape1_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._Shape1_1.Location = New System.Drawing.Point(9, 5)
		Me._Shape1_1.Name = "_Shape1_1"
		Me._Shape1_1.Size = New System.Drawing.Size(361, 317)
		Me._Shape1_1.TabIndex = 33
		'
		'FrmTaoAc
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.CancelButton = Me.CmdCancel
		Me.CausesValidation = False
		Me.ClientSize = New System.Drawing.Size(463, 391)
		Me.ControlBox = False
		Me.Controls.Add(Me.PicAug)
		Me.Controls.Add(Me.Pic679)
		Me.Controls.Add(Me.PicMajMinSus)
		Me.Controls.Add(Me.PicFlatSharp)
		Me.Controls.Add(Me.CmbRoot)
		Me.Controls.Add(Me.CmdCancel)
		Me.Controls.Add(Me.CmdOk)
		Me.Controls.Add(Me.LblAug)
		Me.Controls.Add(Me.LblChordNo)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me._Line1_1)
		Me.Controls.Add(Me._Line1_0)
		Me.Controls.Add(Me.LblChStr)
		Me.Controls.Add(Me.Lbl679)
		Me.Controls.Add(Me.LblMjMn)
		Me.Controls.Add(Me.LblFlSh)
		Me.Controls.Add(Me.LblRoot)
		Me.Controls.Add(Me._Shape1_0)
		Me.Controls.Add(Me._Shape1_1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FrmTaoAc"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowIcon = False
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Chord Wizard"
		Me.PicAug.ResumeLayout(False)
		Me.Pic679.ResumeLayout(False)
		Me.PicMajMinSus.ResumeLayout(False)
		Me.PicFlatSharp.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents OptDim5 As System.Windows.Forms.RadioButton
	Public WithEvents Opt6None As System.Windows.Forms.RadioButton
	Public WithEvents OptAug5 As System.Windows.Forms.RadioButton
	Public WithEvents PicAug As System.Windows.Forms.Panel
	Public WithEvents OptNineth As System.Windows.Forms.RadioButton
	Public WithEvents OptSeventh As System.Windows.Forms.RadioButton
	Public WithEvents OptSixth As System.Windows.Forms.RadioButton
	Public WithEvents Opt5None As System.Windows.Forms.RadioButton
	Public WithEvents Pic679 As System.Windows.Forms.Panel
	Public WithEvents OptDim As System.Windows.Forms.RadioButton
	Public WithEvents OptMajor As System.Windows.Forms.RadioButton
	Public WithEvents OptMinor As System.Windows.Forms.RadioButton
	Public WithEvents OptSus4 As System.Windows.Forms.RadioButton
	Public WithEvents Opt3None As System.Windows.Forms.RadioButton
	Public WithEvents PicMajMinSus As System.Windows.Forms.Panel
	Public WithEvents Opt2None As System.Windows.Forms.RadioButton
	Public WithEvents OptSharp As System.Windows.Forms.RadioButton
	Public WithEvents OptFlat As System.Windows.Forms.RadioButton
	Public WithEvents PicFlatSharp As System.Windows.Forms.Panel
	Public WithEvents CmbRoot As System.Windows.Forms.ComboBox
	Public WithEvents CmdCancel As System.Windows.Forms.Button
	Public WithEvents CmdOk As System.Windows.Forms.Button
	Public WithEvents LblAug As System.Windows.Forms.Label
	Public WithEvents LblChordNo As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents _Line1_1 As System.Windows.Forms.Label
	Public WithEvents _Line1_0 As System.Windows.Forms.Label
	Public WithEvents LblChStr As System.Windows.Forms.Label
	Public WithEvents Lbl679 As System.Windows.Forms.Label
	Public WithEvents LblMjMn As System.Windows.Forms.Label
	Public WithEvents LblFlSh As System.Windows.Forms.Label
	Public WithEvents LblRoot As System.Windows.Forms.Label
	Public WithEvents _Shape1_0 As System.Windows.Forms.Label
	Public WithEvents _Shape1_1 As System.Windows.Forms.Label
#End Region 
End Class
