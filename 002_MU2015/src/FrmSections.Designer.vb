Partial Class FrmSections
#Region "Windows Form Designer generated code "
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub

	Private components As System.ComponentModel.IContainer

	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSections))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.CmdGetSty5 = New System.Windows.Forms.Button
		Me.CmdGetSty4 = New System.Windows.Forms.Button
		Me.LstSectStyles = New System.Windows.Forms.ListBox
		Me.CmdGetSty3 = New System.Windows.Forms.Button
		Me.CmdGetSty2 = New System.Windows.Forms.Button
		Me.CmdGetSty1 = New System.Windows.Forms.Button
		Me.LstSectStylesOld = New System.Windows.Forms.ListBox
		Me.LstStyles = New System.Windows.Forms.ListBox
		Me._ChkGhQ8_3 = New System.Windows.Forms.RadioButton
		Me._ChkGhQ8_2 = New System.Windows.Forms.RadioButton
		Me._ChkGhQ8_1 = New System.Windows.Forms.RadioButton
		Me._ChkGhQ8_0 = New System.Windows.Forms.RadioButton
		Me.TxtFound = New System.Windows.Forms.TextBox
		Me.CmdFind = New System.Windows.Forms.Button
		Me.TxtFind = New System.Windows.Forms.TextBox
		Me.CmdListStys = New System.Windows.Forms.Button
		Me.LstSectIdxOld = New System.Windows.Forms.ListBox
		Me.LstSectIdx = New System.Windows.Forms.ListBox
		Me.TxtTips = New System.Windows.Forms.TextBox
		Me.LstStyIdx = New System.Windows.Forms.ListBox
		Me.CmdCancel = New System.Windows.Forms.Button
		Me.CmdOk = New System.Windows.Forms.Button
		Me.Label1 = New System.Windows.Forms.Label
		Me.LblSwitchTips = New System.Windows.Forms.Label
		Me.LblSlStyles = New System.Windows.Forms.Label
		Me.Line2 = New System.Windows.Forms.Label
		Me.Line1 = New System.Windows.Forms.Label
		Me.Shape5 = New System.Windows.Forms.Label
		Me.LblGhQ8 = New System.Windows.Forms.Label
		Me.Shape1 = New System.Windows.Forms.Label
		Me.Shape2 = New System.Windows.Forms.Label
		Me.Shape6 = New System.Windows.Forms.Label
		Me.Shape7 = New System.Windows.Forms.Label
		Me.SuspendLayout()
		'
		'CmdGetSty5
		'
		Me.CmdGetSty5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.CmdGetSty5.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdGetSty5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmdGetSty5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdGetSty5.Location = New System.Drawing.Point(236, 172)
		Me.CmdGetSty5.Name = "CmdGetSty5"
		Me.CmdGetSty5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdGetSty5.Size = New System.Drawing.Size(65, 20)
		Me.CmdGetSty5.TabIndex = 5
		Me.CmdGetSty5.Text = "--> 5"
		Me.ToolTip1.SetToolTip(Me.CmdGetSty5, "Pick-Up Hi-Lighted style as Style 5")
		Me.CmdGetSty5.UseVisualStyleBackColor = False
		'
		'CmdGetSty4
		'
		Me.CmdGetSty4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.CmdGetSty4.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdGetSty4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmdGetSty4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdGetSty4.Location = New System.Drawing.Point(236, 152)
		Me.CmdGetSty4.Name = "CmdGetSty4"
		Me.CmdGetSty4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdGetSty4.Size = New System.Drawing.Size(65, 20)
		Me.CmdGetSty4.TabIndex = 4
		Me.CmdGetSty4.Text = "--> 4"
		Me.ToolTip1.SetToolTip(Me.CmdGetSty4, "Pick-Up Hi-Lighted style as Style 4")
		Me.CmdGetSty4.UseVisualStyleBackColor = False
		'
		'LstSectStyles
		'
		Me.LstSectStyles.BackColor = System.Drawing.Color.White
		Me.LstSectStyles.Cursor = System.Windows.Forms.Cursors.Default
		Me.LstSectStyles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LstSectStyles.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.LstSectStyles.IntegralHeight = False
		Me.LstSectStyles.Location = New System.Drawing.Point(304, 92)
		Me.LstSectStyles.Name = "LstSectStyles"
		Me.LstSectStyles.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LstSectStyles.Size = New System.Drawing.Size(145, 102)
		Me.LstSectStyles.TabIndex = 6
		Me.LstSectStyles.TabStop = False
		Me.ToolTip1.SetToolTip(Me.LstSectStyles, "Selected styles")
		'
		'CmdGetSty3
		'
		Me.CmdGetSty3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.CmdGetSty3.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdGetSty3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmdGetSty3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdGetSty3.Location = New System.Drawing.Point(236, 132)
		Me.CmdGetSty3.Name = "CmdGetSty3"
		Me.CmdGetSty3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdGetSty3.Size = New System.Drawing.Size(65, 20)
		Me.CmdGetSty3.TabIndex = 3
		Me.CmdGetSty3.Text = "--> 3"
		Me.ToolTip1.SetToolTip(Me.CmdGetSty3, "Pick-Up Hi-Lighted style as Style 3")
		Me.CmdGetSty3.UseVisualStyleBackColor = False
		'
		'CmdGetSty2
		'
		Me.CmdGetSty2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.CmdGetSty2.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdGetSty2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmdGetSty2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdGetSty2.Location = New System.Drawing.Point(236, 112)
		Me.CmdGetSty2.Name = "CmdGetSty2"
		Me.CmdGetSty2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdGetSty2.Size = New System.Drawing.Size(65, 20)
		Me.CmdGetSty2.TabIndex = 2
		Me.CmdGetSty2.Text = "--> 2"
		Me.ToolTip1.SetToolTip(Me.CmdGetSty2, "Pick-Up Hi-Lighted style as Style 2")
		Me.CmdGetSty2.UseVisualStyleBackColor = False
		'
		'CmdGetSty1
		'
		Me.CmdGetSty1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.CmdGetSty1.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdGetSty1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmdGetSty1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdGetSty1.Location = New System.Drawing.Point(236, 92)
		Me.CmdGetSty1.Name = "CmdGetSty1"
		Me.CmdGetSty1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdGetSty1.Size = New System.Drawing.Size(65, 20)
		Me.CmdGetSty1.TabIndex = 1
		Me.CmdGetSty1.Text = "--> 1"
		Me.ToolTip1.SetToolTip(Me.CmdGetSty1, "Pick-Up Hi-Lighted style as Style 1")
		Me.CmdGetSty1.UseVisualStyleBackColor = False
		'
		'LstSectStylesOld
		'
		Me.LstSectStylesOld.BackColor = System.Drawing.SystemColors.Window
		Me.LstSectStylesOld.Cursor = System.Windows.Forms.Cursors.Default
		Me.LstSectStylesOld.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LstSectStylesOld.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.LstSectStylesOld.IntegralHeight = False
		Me.LstSectStylesOld.ItemHeight = 14
		Me.LstSectStylesOld.Location = New System.Drawing.Point(8, 416)
		Me.LstSectStylesOld.Name = "LstSectStylesOld"
		Me.LstSectStylesOld.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LstSectStylesOld.Size = New System.Drawing.Size(105, 23)
		Me.LstSectStylesOld.TabIndex = 15
		Me.LstSectStylesOld.TabStop = False
		Me.ToolTip1.SetToolTip(Me.LstSectStylesOld, "Selected styles")
		Me.LstSectStylesOld.Visible = False
		'
		'LstStyles
		'
		Me.LstStyles.BackColor = System.Drawing.Color.White
		Me.LstStyles.Cursor = System.Windows.Forms.Cursors.Default
		Me.LstStyles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LstStyles.ForeColor = System.Drawing.Color.Black
		Me.LstStyles.IntegralHeight = False
		Me.LstStyles.Location = New System.Drawing.Point(12, 6)
		Me.LstStyles.Name = "LstStyles"
		Me.LstStyles.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LstStyles.Size = New System.Drawing.Size(213, 229)
		Me.LstStyles.TabIndex = 0
		Me.ToolTip1.SetToolTip(Me.LstStyles, "Available styles")
		'
		'_ChkGhQ8_3
		'
		Me._ChkGhQ8_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._ChkGhQ8_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._ChkGhQ8_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._ChkGhQ8_3.ForeColor = System.Drawing.Color.Black
		Me._ChkGhQ8_3.Location = New System.Drawing.Point(129, 40)
		Me._ChkGhQ8_3.Name = "_ChkGhQ8_3"
		Me._ChkGhQ8_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._ChkGhQ8_3.Size = New System.Drawing.Size(13, 17)
		Me._ChkGhQ8_3.TabIndex = 24
		Me._ChkGhQ8_3.TabStop = True
		Me._ChkGhQ8_3.UseVisualStyleBackColor = False
		Me._ChkGhQ8_3.Visible = False
		'
		'_ChkGhQ8_2
		'
		Me._ChkGhQ8_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._ChkGhQ8_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._ChkGhQ8_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._ChkGhQ8_2.ForeColor = System.Drawing.Color.Black
		Me._ChkGhQ8_2.Location = New System.Drawing.Point(105, 40)
		Me._ChkGhQ8_2.Name = "_ChkGhQ8_2"
		Me._ChkGhQ8_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._ChkGhQ8_2.Size = New System.Drawing.Size(13, 17)
		Me._ChkGhQ8_2.TabIndex = 23
		Me._ChkGhQ8_2.TabStop = True
		Me._ChkGhQ8_2.UseVisualStyleBackColor = False
		Me._ChkGhQ8_2.Visible = False
		'
		'_ChkGhQ8_1
		'
		Me._ChkGhQ8_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._ChkGhQ8_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._ChkGhQ8_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._ChkGhQ8_1.ForeColor = System.Drawing.Color.Black
		Me._ChkGhQ8_1.Location = New System.Drawing.Point(81, 40)
		Me._ChkGhQ8_1.Name = "_ChkGhQ8_1"
		Me._ChkGhQ8_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._ChkGhQ8_1.Size = New System.Drawing.Size(13, 17)
		Me._ChkGhQ8_1.TabIndex = 22
		Me._ChkGhQ8_1.TabStop = True
		Me._ChkGhQ8_1.UseVisualStyleBackColor = False
		Me._ChkGhQ8_1.Visible = False
		'
		'_ChkGhQ8_0
		'
		Me._ChkGhQ8_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._ChkGhQ8_0.Checked = True
		Me._ChkGhQ8_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._ChkGhQ8_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._ChkGhQ8_0.ForeColor = System.Drawing.Color.Black
		Me._ChkGhQ8_0.Location = New System.Drawing.Point(273, 40)
		Me._ChkGhQ8_0.Name = "_ChkGhQ8_0"
		Me._ChkGhQ8_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._ChkGhQ8_0.Size = New System.Drawing.Size(13, 17)
		Me._ChkGhQ8_0.TabIndex = 21
		Me._ChkGhQ8_0.TabStop = True
		Me._ChkGhQ8_0.UseVisualStyleBackColor = False
		'
		'TxtFound
		'
		Me.TxtFound.AcceptsReturn = True
		Me.TxtFound.BackColor = System.Drawing.Color.White
		Me.TxtFound.CausesValidation = False
		Me.TxtFound.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtFound.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtFound.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.TxtFound.Location = New System.Drawing.Point(156, 236)
		Me.TxtFound.MaxLength = 0
		Me.TxtFound.Name = "TxtFound"
		Me.TxtFound.ReadOnly = True
		Me.TxtFound.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtFound.Size = New System.Drawing.Size(69, 20)
		Me.TxtFound.TabIndex = 20
		Me.TxtFound.TabStop = False
		Me.TxtFound.Text = "Text found"
		Me.TxtFound.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'CmdFind
		'
		Me.CmdFind.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.CmdFind.CausesValidation = False
		Me.CmdFind.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdFind.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmdFind.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdFind.Location = New System.Drawing.Point(12, 260)
		Me.CmdFind.Name = "CmdFind"
		Me.CmdFind.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdFind.Size = New System.Drawing.Size(213, 21)
		Me.CmdFind.TabIndex = 18
		Me.CmdFind.TabStop = False
		Me.CmdFind.Text = "Search"
		Me.CmdFind.UseVisualStyleBackColor = False
		'
		'TxtFind
		'
		Me.TxtFind.AcceptsReturn = True
		Me.TxtFind.BackColor = System.Drawing.Color.White
		Me.TxtFind.CausesValidation = False
		Me.TxtFind.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtFind.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtFind.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.TxtFind.Location = New System.Drawing.Point(12, 236)
		Me.TxtFind.MaxLength = 100
		Me.TxtFind.Name = "TxtFind"
		Me.TxtFind.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtFind.Size = New System.Drawing.Size(141, 20)
		Me.TxtFind.TabIndex = 17
		Me.TxtFind.TabStop = False
		Me.TxtFind.Text = "Text to search"
		'
		'CmdListStys
		'
		Me.CmdListStys.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.CmdListStys.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdListStys.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmdListStys.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdListStys.Location = New System.Drawing.Point(12, 284)
		Me.CmdListStys.Name = "CmdListStys"
		Me.CmdListStys.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdListStys.Size = New System.Drawing.Size(213, 21)
		Me.CmdListStys.TabIndex = 19
		Me.CmdListStys.TabStop = False
		Me.CmdListStys.Text = "List my loaded styles to the text file"
		Me.CmdListStys.UseVisualStyleBackColor = False
		'
		'LstSectIdxOld
		'
		Me.LstSectIdxOld.BackColor = System.Drawing.SystemColors.Window
		Me.LstSectIdxOld.Cursor = System.Windows.Forms.Cursors.Default
		Me.LstSectIdxOld.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LstSectIdxOld.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.LstSectIdxOld.IntegralHeight = False
		Me.LstSectIdxOld.ItemHeight = 14
		Me.LstSectIdxOld.Location = New System.Drawing.Point(348, 416)
		Me.LstSectIdxOld.Name = "LstSectIdxOld"
		Me.LstSectIdxOld.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LstSectIdxOld.Size = New System.Drawing.Size(105, 23)
		Me.LstSectIdxOld.TabIndex = 14
		Me.LstSectIdxOld.TabStop = False
		Me.LstSectIdxOld.Visible = False
		'
		'LstSectIdx
		'
		Me.LstSectIdx.BackColor = System.Drawing.SystemColors.Window
		Me.LstSectIdx.Cursor = System.Windows.Forms.Cursors.Default
		Me.LstSectIdx.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LstSectIdx.ForeColor = System.Drawing.SystemColors.WindowText
		Me.LstSectIdx.IntegralHeight = False
		Me.LstSectIdx.ItemHeight = 14
		Me.LstSectIdx.Location = New System.Drawing.Point(235, 416)
		Me.LstSectIdx.Name = "LstSectIdx"
		Me.LstSectIdx.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LstSectIdx.Size = New System.Drawing.Size(105, 23)
		Me.LstSectIdx.TabIndex = 13
		Me.LstSectIdx.TabStop = False
		Me.LstSectIdx.Visible = False
		'
		'TxtTips
		'
		Me.TxtTips.AcceptsReturn = True
		Me.TxtTips.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.TxtTips.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtTips.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtTips.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.TxtTips.Location = New System.Drawing.Point(8, 320)
		Me.TxtTips.MaxLength = 0
		Me.TxtTips.Multiline = True
		Me.TxtTips.Name = "TxtTips"
		Me.TxtTips.ReadOnly = True
		Me.TxtTips.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtTips.Size = New System.Drawing.Size(445, 85)
		Me.TxtTips.TabIndex = 11
		Me.TxtTips.TabStop = False
		Me.TxtTips.Text = resources.GetString("TxtTips.Text")
		'
		'LstStyIdx
		'
		Me.LstStyIdx.BackColor = System.Drawing.SystemColors.Window
		Me.LstStyIdx.Cursor = System.Windows.Forms.Cursors.Default
		Me.LstStyIdx.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LstStyIdx.ForeColor = System.Drawing.SystemColors.WindowText
		Me.LstStyIdx.IntegralHeight = False
		Me.LstStyIdx.ItemHeight = 14
		Me.LstStyIdx.Location = New System.Drawing.Point(120, 416)
		Me.LstStyIdx.Name = "LstStyIdx"
		Me.LstStyIdx.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LstStyIdx.Size = New System.Drawing.Size(105, 23)
		Me.LstStyIdx.Sorted = True
		Me.LstStyIdx.TabIndex = 9
		Me.LstStyIdx.TabStop = False
		Me.LstStyIdx.Visible = False
		'
		'CmdCancel
		'
		Me.CmdCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.CmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.CmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdCancel.Location = New System.Drawing.Point(232, 260)
		Me.CmdCancel.Name = "CmdCancel"
		Me.CmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdCancel.Size = New System.Drawing.Size(101, 49)
		Me.CmdCancel.TabIndex = 7
		Me.CmdCancel.Text = "Cancel"
		Me.CmdCancel.UseVisualStyleBackColor = False
		'
		'CmdOk
		'
		Me.CmdOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.CmdOk.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmdOk.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdOk.Location = New System.Drawing.Point(340, 260)
		Me.CmdOk.Name = "CmdOk"
		Me.CmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdOk.Size = New System.Drawing.Size(113, 49)
		Me.CmdOk.TabIndex = 8
		Me.CmdOk.Text = "Ok"
		Me.CmdOk.UseVisualStyleBackColor = False
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Label1.Location = New System.Drawing.Point(332, 12)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(115, 13)
		Me.Label1.TabIndex = 25
		Me.Label1.Text = "Use Keyboard Styles"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label1.Visible = False
		'
		'LblSwitchTips
		'
		Me.LblSwitchTips.BackColor = System.Drawing.Color.Transparent
		Me.LblSwitchTips.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.LblSwitchTips.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblSwitchTips.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LblSwitchTips.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.LblSwitchTips.Location = New System.Drawing.Point(236, 196)
		Me.LblSwitchTips.Name = "LblSwitchTips"
		Me.LblSwitchTips.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblSwitchTips.Size = New System.Drawing.Size(213, 57)
		Me.LblSwitchTips.TabIndex = 16
		Me.LblSwitchTips.Text = "By default, styles will be switched automatically in sequence: 1,2,3,1,... You can" & _
		" modify Styles Switching as you want in Chords dialog"
		Me.LblSwitchTips.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'LblSlStyles
		'
		Me.LblSlStyles.BackColor = System.Drawing.Color.Transparent
		Me.LblSlStyles.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblSlStyles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LblSlStyles.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.LblSlStyles.Location = New System.Drawing.Point(232, 72)
		Me.LblSlStyles.Name = "LblSlStyles"
		Me.LblSlStyles.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblSlStyles.Size = New System.Drawing.Size(121, 15)
		Me.LblSlStyles.TabIndex = 12
		Me.LblSlStyles.Text = "Selected Styles :"
		Me.LblSlStyles.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Line2
		'
		Me.Line2.BackColor = System.Drawing.Color.White
		Me.Line2.Location = New System.Drawing.Point(8, 313)
		Me.Line2.Name = "Line2"
		Me.Line2.Size = New System.Drawing.Size(443, 1)
		Me.Line2.TabIndex = 26
		'
		'Line1
		'
		Me.Line1.BackColor = System.Drawing.SystemColors.WindowText
		Me.Line1.Location = New System.Drawing.Point(8, 312)
		Me.Line1.Name = "Line1"
		Me.Line1.Size = New System.Drawing.Size(443, 1)
		Me.Line1.TabIndex = 27
		'
		'Shape5
		'
		Me.Shape5.BackColor = System.Drawing.Color.Transparent
		Me.Shape5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Shape5.Location = New System.Drawing.Point(232, 88)
		Me.Shape5.Name = "Shape5"
		Me.Shape5.Size = New System.Drawing.Size(221, 169)
		Me.Shape5.TabIndex = 28
		'
		'LblGhQ8
		'
		Me.LblGhQ8.BackColor = System.Drawing.Color.Transparent
		Me.LblGhQ8.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblGhQ8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LblGhQ8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.LblGhQ8.Location = New System.Drawing.Point(236, 12)
		Me.LblGhQ8.Name = "LblGhQ8"
		Me.LblGhQ8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblGhQ8.Size = New System.Drawing.Size(85, 13)
		Me.LblGhQ8.TabIndex = 10
		Me.LblGhQ8.Text = "Use MU Styles"
		Me.LblGhQ8.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Shape1
		'
		Me.Shape1.BackColor = System.Drawing.Color.Transparent
		Me.Shape1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Shape1.Location = New System.Drawing.Point(233, 6)
		Me.Shape1.Name = "Shape1"
		Me.Shape1.Size = New System.Drawing.Size(220, 61)
		Me.Shape1.TabIndex = 29
		'
		'Shape2
		'
		Me.Shape2.BackColor = System.Drawing.Color.Transparent
		Me.Shape2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Shape2.Location = New System.Drawing.Point(233, 5)
		Me.Shape2.Name = "Shape2"
		Me.Shape2.Size = New System.Drawing.Size(220, 61)
		Me.Shape2.TabIndex = 30
		'
		'Shape6
		'
		Me.Shape6.BackColor = System.Drawing.Color.Transparent
		Me.Shape6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Shape6.Location = New System.Drawing.Point(233, 89)
		Me.Shape6.Name = "Shape6"
		Me.Shape6.Size = New System.Drawing.Size(221, 169)
		Me.Shape6.TabIndex = 31
		'
		'Shape7
		'
		Me.Shape7.BackColor = System.Drawing.Color.Transparent
		Me.Shape7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Shape7.Location = New System.Drawing.Point(8, 4)
		Me.Shape7.Name = "Shape7"
		Me.Shape7.Size = New System.Drawing.Size(221, 305)
		Me.Shape7.TabIndex = 32
		'
		'FrmSections
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.CancelButton = Me.CmdCancel
		Me.CausesValidation = False
		Me.ClientSize = New System.Drawing.Size(459, 411)
		Me.ControlBox = False
		Me.Controls.Add(Me._ChkGhQ8_0)
		Me.Controls.Add(Me.LblGhQ8)
		Me.Controls.Add(Me.LstStyles)
		Me.Controls.Add(Me._ChkGhQ8_3)
		Me.Controls.Add(Me._ChkGhQ8_2)
		Me.Controls.Add(Me._ChkGhQ8_1)
		Me.Controls.Add(Me.CmdGetSty5)
		Me.Controls.Add(Me.CmdGetSty4)
		Me.Controls.Add(Me.LstSectStyles)
		Me.Controls.Add(Me.CmdGetSty3)
		Me.Controls.Add(Me.CmdGetSty2)
		Me.Controls.Add(Me.CmdGetSty1)
		Me.Controls.Add(Me.TxtFound)
		Me.Controls.Add(Me.CmdFind)
		Me.Controls.Add(Me.TxtFind)
		Me.Controls.Add(Me.CmdListStys)
		Me.Controls.Add(Me.LstSectStylesOld)
		Me.Controls.Add(Me.LstSectIdxOld)
		Me.Controls.Add(Me.LstSectIdx)
		Me.Controls.Add(Me.TxtTips)
		Me.Controls.Add(Me.LstStyIdx)
		Me.Controls.Add(Me.CmdCancel)
		Me.Controls.Add(Me.CmdOk)
		Me.Controls.Add(Me.LblSwitchTips)
		Me.Controls.Add(Me.LblSlStyles)
		Me.Controls.Add(Me.Line2)
		Me.Controls.Add(Me.Line1)
		Me.Controls.Add(Me.Shape5)
		Me.Controls.Add(Me.Shape1)
		Me.Controls.Add(Me.Shape2)
		Me.Controls.Add(Me.Shape6)
		Me.Controls.Add(Me.Shape7)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(170, 121)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FrmSections"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowIcon = False
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Style Manager"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Public WithEvents _ChkGhQ8_3 As System.Windows.Forms.RadioButton
	Public WithEvents _ChkGhQ8_2 As System.Windows.Forms.RadioButton
	Public WithEvents _ChkGhQ8_1 As System.Windows.Forms.RadioButton
	Public WithEvents _ChkGhQ8_0 As System.Windows.Forms.RadioButton
	Public WithEvents CmdGetSty5 As System.Windows.Forms.Button
	Public WithEvents CmdGetSty4 As System.Windows.Forms.Button
	Public WithEvents LstSectStyles As System.Windows.Forms.ListBox
	Public WithEvents CmdGetSty3 As System.Windows.Forms.Button
	Public WithEvents CmdGetSty2 As System.Windows.Forms.Button
	Public WithEvents CmdGetSty1 As System.Windows.Forms.Button
	Public WithEvents TxtFound As System.Windows.Forms.TextBox
	Public WithEvents CmdFind As System.Windows.Forms.Button
	Public WithEvents TxtFind As System.Windows.Forms.TextBox
	Public WithEvents CmdListStys As System.Windows.Forms.Button
	Public WithEvents LstSectStylesOld As System.Windows.Forms.ListBox
	Public WithEvents LstSectIdxOld As System.Windows.Forms.ListBox
	Public WithEvents LstSectIdx As System.Windows.Forms.ListBox
	Public WithEvents TxtTips As System.Windows.Forms.TextBox
	Public WithEvents LstStyIdx As System.Windows.Forms.ListBox
	Public WithEvents CmdCancel As System.Windows.Forms.Button
	Public WithEvents CmdOk As System.Windows.Forms.Button
	Public WithEvents LstStyles As System.Windows.Forms.ListBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents LblSwitchTips As System.Windows.Forms.Label
	Public WithEvents LblSlStyles As System.Windows.Forms.Label
	Public WithEvents Line2 As System.Windows.Forms.Label
	Public WithEvents Line1 As System.Windows.Forms.Label
	Public WithEvents Shape5 As System.Windows.Forms.Label
	Public WithEvents LblGhQ8 As System.Windows.Forms.Label
	Public WithEvents Shape1 As System.Windows.Forms.Label
	Public WithEvents Shape2 As System.Windows.Forms.Label
	Public WithEvents Shape6 As System.Windows.Forms.Label
	Public WithEvents Shape7 As System.Windows.Forms.Label
	Public ToolTip1 As System.Windows.Forms.ToolTip
#End Region 
End Class
