Partial Class FrmOpt2
#Region "Windows Form Designer generated code "
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmOpt2))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CmbSectLen = New System.Windows.Forms.ComboBox()
        Me.OptMixing2 = New System.Windows.Forms.RadioButton()
        Me.OptNormal2 = New System.Windows.Forms.RadioButton()
        Me.OptComplex2 = New System.Windows.Forms.RadioButton()
        Me.OptSimple2 = New System.Windows.Forms.RadioButton()
        Me.CmdCancel = New System.Windows.Forms.Button()
        Me.CmdOk = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Shape1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'CmbSectLen
        '
        Me.CmbSectLen.BackColor = System.Drawing.Color.White
        Me.CmbSectLen.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbSectLen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSectLen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbSectLen.ForeColor = System.Drawing.Color.Black
        Me.CmbSectLen.Items.AddRange(New Object() {"008 measures", "016 measures", "024 measures", "032 measures", "040 measures", "048 measures", "056 measures", "064 measures", "072 measures", "080 measures"})
        Me.CmbSectLen.Location = New System.Drawing.Point(88, 145)
        Me.CmbSectLen.Name = "CmbSectLen"
        Me.CmbSectLen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbSectLen.Size = New System.Drawing.Size(101, 21)
        Me.CmbSectLen.TabIndex = 4
        Me.CmbSectLen.TabStop = False
        '
        'OptMixing2
        '
        Me.OptMixing2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OptMixing2.Checked = True
        Me.OptMixing2.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptMixing2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptMixing2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptMixing2.Location = New System.Drawing.Point(16, 92)
        Me.OptMixing2.Name = "OptMixing2"
        Me.OptMixing2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptMixing2.Size = New System.Drawing.Size(241, 17)
        Me.OptMixing2.TabIndex = 3
        Me.OptMixing2.TabStop = True
        Me.OptMixing2.Text = "Mixing : Do some thing other"
        Me.OptMixing2.UseVisualStyleBackColor = False
        '
        'OptNormal2
        '
        Me.OptNormal2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OptNormal2.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptNormal2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptNormal2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptNormal2.Location = New System.Drawing.Point(16, 44)
        Me.OptNormal2.Name = "OptNormal2"
        Me.OptNormal2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptNormal2.Size = New System.Drawing.Size(241, 17)
        Me.OptNormal2.TabIndex = 1
        Me.OptNormal2.Text = "Normal : Use quite many accords"
        Me.OptNormal2.UseVisualStyleBackColor = False
        '
        'OptComplex2
        '
        Me.OptComplex2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OptComplex2.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptComplex2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptComplex2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptComplex2.Location = New System.Drawing.Point(16, 20)
        Me.OptComplex2.Name = "OptComplex2"
        Me.OptComplex2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptComplex2.Size = New System.Drawing.Size(241, 17)
        Me.OptComplex2.TabIndex = 0
        Me.OptComplex2.Text = "Complex : Use more accords as possible"
        Me.OptComplex2.UseVisualStyleBackColor = False
        '
        'OptSimple2
        '
        Me.OptSimple2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OptSimple2.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptSimple2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptSimple2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptSimple2.Location = New System.Drawing.Point(16, 68)
        Me.OptSimple2.Name = "OptSimple2"
        Me.OptSimple2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptSimple2.Size = New System.Drawing.Size(241, 17)
        Me.OptSimple2.TabIndex = 2
        Me.OptSimple2.Text = "Simple : Do not use so many accords"
        Me.OptSimple2.UseVisualStyleBackColor = False
        '
        'CmdCancel
        '
        Me.CmdCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdCancel.Location = New System.Drawing.Point(268, 16)
        Me.CmdCancel.Name = "CmdCancel"
        Me.CmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdCancel.Size = New System.Drawing.Size(61, 33)
        Me.CmdCancel.TabIndex = 5
        Me.CmdCancel.Text = "Cancel"
        Me.CmdCancel.UseVisualStyleBackColor = False
        '
        'CmdOk
        '
        Me.CmdOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOk.Location = New System.Drawing.Point(268, 85)
        Me.CmdOk.Name = "CmdOk"
        Me.CmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdOk.Size = New System.Drawing.Size(61, 89)
        Me.CmdOk.TabIndex = 6
        Me.CmdOk.Text = "Ok"
        Me.CmdOk.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(16, 121)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(241, 21)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Minimum section's length for Auto Style Switch"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(12, 180)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(317, 49)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "When you change this option, you need to re-run: 2.Proceed and 3.Make Output."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Shape1
        '
        Me.Shape1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Shape1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Shape1.Location = New System.Drawing.Point(12, 16)
        Me.Shape1.Name = "Shape1"
        Me.Shape1.Size = New System.Drawing.Size(249, 158)
        Me.Shape1.TabIndex = 11
        '
        'FrmOpt2
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(341, 239)
        Me.ControlBox = False
        Me.Controls.Add(Me.CmbSectLen)
        Me.Controls.Add(Me.OptMixing2)
        Me.Controls.Add(Me.OptNormal2)
        Me.Controls.Add(Me.OptComplex2)
        Me.Controls.Add(Me.OptSimple2)
        Me.Controls.Add(Me.CmdCancel)
        Me.Controls.Add(Me.CmdOk)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Shape1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(168, 174)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmOpt2"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select an option 2"
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents CmbSectLen As System.Windows.Forms.ComboBox
    Public WithEvents OptMixing2 As System.Windows.Forms.RadioButton
    Public WithEvents OptNormal2 As System.Windows.Forms.RadioButton
    Public WithEvents OptComplex2 As System.Windows.Forms.RadioButton
    Public WithEvents OptSimple2 As System.Windows.Forms.RadioButton
    Public WithEvents CmdCancel As System.Windows.Forms.Button
    Public WithEvents CmdOk As System.Windows.Forms.Button
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Shape1 As System.Windows.Forms.Label
#End Region
End Class
