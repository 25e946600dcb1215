Partial Class FrmChord
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmChord))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CmdBrowseUsr = New System.Windows.Forms.Button()
        Me.TxtUsrList = New System.Windows.Forms.TextBox()
        Me.CmdLoadUsr = New System.Windows.Forms.Button()
        Me.TxtTips = New System.Windows.Forms.TextBox()
        Me.CmdAcceptData = New System.Windows.Forms.Button()
        Me.CmdExport = New System.Windows.Forms.Button()
        Me.LstTemp = New System.Windows.Forms.ListBox()
        Me.CmdHide = New System.Windows.Forms.Button()
        Me.CmdSaveUsr = New System.Windows.Forms.Button()
        Me.CmdS = New System.Windows.Forms.Button()
        Me.CmdP = New System.Windows.Forms.Button()
        Me.MSFlexGrid1 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.LblMMode = New System.Windows.Forms.Label()
        Me.LblDMode = New System.Windows.Forms.Label()
        Me.LblGridCaption = New System.Windows.Forms.Label()
        Me.LblKey = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LblEvent = New System.Windows.Forms.Label()
        Me.Line5 = New System.Windows.Forms.Label()
        Me.Line4 = New System.Windows.Forms.Label()
        Me.Line3 = New System.Windows.Forms.Label()
        Me.Line2 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Shape2 = New System.Windows.Forms.Label()
        Me.Shape1 = New System.Windows.Forms.Label()
        CType(Me.MSFlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CmdBrowseUsr
        '
        Me.CmdBrowseUsr.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdBrowseUsr.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdBrowseUsr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdBrowseUsr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdBrowseUsr.Location = New System.Drawing.Point(460, 8)
        Me.CmdBrowseUsr.Name = "CmdBrowseUsr"
        Me.CmdBrowseUsr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdBrowseUsr.Size = New System.Drawing.Size(41, 21)
        Me.CmdBrowseUsr.TabIndex = 2
        Me.CmdBrowseUsr.Text = "Brows"
        Me.ToolTip1.SetToolTip(Me.CmdBrowseUsr, "Browse user chord file")
        Me.CmdBrowseUsr.UseVisualStyleBackColor = False
        '
        'TxtUsrList
        '
        Me.TxtUsrList.AcceptsReturn = True
        Me.TxtUsrList.BackColor = System.Drawing.SystemColors.Window
        Me.TxtUsrList.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtUsrList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtUsrList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtUsrList.Location = New System.Drawing.Point(16, 8)
        Me.TxtUsrList.MaxLength = 0
        Me.TxtUsrList.Name = "TxtUsrList"
        Me.TxtUsrList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtUsrList.Size = New System.Drawing.Size(393, 20)
        Me.TxtUsrList.TabIndex = 13
        Me.TxtUsrList.TabStop = False
        Me.ToolTip1.SetToolTip(Me.TxtUsrList, "PathName to Load/Save chord data")
        '
        'CmdLoadUsr
        '
        Me.CmdLoadUsr.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdLoadUsr.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdLoadUsr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdLoadUsr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdLoadUsr.Location = New System.Drawing.Point(416, 8)
        Me.CmdLoadUsr.Name = "CmdLoadUsr"
        Me.CmdLoadUsr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdLoadUsr.Size = New System.Drawing.Size(41, 21)
        Me.CmdLoadUsr.TabIndex = 3
        Me.CmdLoadUsr.Text = "Load"
        Me.ToolTip1.SetToolTip(Me.CmdLoadUsr, "Load user chord file")
        Me.CmdLoadUsr.UseVisualStyleBackColor = False
        '
        'TxtTips
        '
        Me.TxtTips.AcceptsReturn = True
        Me.TxtTips.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtTips.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtTips.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTips.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtTips.Location = New System.Drawing.Point(12, 332)
        Me.TxtTips.MaxLength = 0
        Me.TxtTips.Multiline = True
        Me.TxtTips.Name = "TxtTips"
        Me.TxtTips.ReadOnly = True
        Me.TxtTips.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtTips.Size = New System.Drawing.Size(497, 61)
        Me.TxtTips.TabIndex = 24
        Me.TxtTips.TabStop = False
        Me.TxtTips.Text = resources.GetString("TxtTips.Text")
        '
        'CmdAcceptData
        '
        Me.CmdAcceptData.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdAcceptData.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAcceptData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdAcceptData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAcceptData.Location = New System.Drawing.Point(416, 64)
        Me.CmdAcceptData.Name = "CmdAcceptData"
        Me.CmdAcceptData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAcceptData.Size = New System.Drawing.Size(85, 33)
        Me.CmdAcceptData.TabIndex = 4
        Me.CmdAcceptData.Text = "&Accept Data"
        Me.CmdAcceptData.UseVisualStyleBackColor = False
        '
        'CmdExport
        '
        Me.CmdExport.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdExport.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdExport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdExport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdExport.Location = New System.Drawing.Point(416, 140)
        Me.CmdExport.Name = "CmdExport"
        Me.CmdExport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdExport.Size = New System.Drawing.Size(85, 33)
        Me.CmdExport.TabIndex = 6
        Me.CmdExport.Text = "Export to text"
        Me.CmdExport.UseVisualStyleBackColor = False
        '
        'LstTemp
        '
        Me.LstTemp.BackColor = System.Drawing.Color.White
        Me.LstTemp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LstTemp.Cursor = System.Windows.Forms.Cursors.Default
        Me.LstTemp.ForeColor = System.Drawing.Color.Black
        Me.LstTemp.Location = New System.Drawing.Point(256, 428)
        Me.LstTemp.Name = "LstTemp"
        Me.LstTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LstTemp.Size = New System.Drawing.Size(213, 15)
        Me.LstTemp.TabIndex = 15
        Me.LstTemp.TabStop = False
        Me.LstTemp.Visible = False
        '
        'CmdHide
        '
        Me.CmdHide.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdHide.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdHide.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdHide.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdHide.Location = New System.Drawing.Point(416, 292)
        Me.CmdHide.Name = "CmdHide"
        Me.CmdHide.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdHide.Size = New System.Drawing.Size(85, 25)
        Me.CmdHide.TabIndex = 1
        Me.CmdHide.Text = "&Close"
        Me.CmdHide.UseVisualStyleBackColor = False
        '
        'CmdSaveUsr
        '
        Me.CmdSaveUsr.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdSaveUsr.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdSaveUsr.Enabled = False
        Me.CmdSaveUsr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSaveUsr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdSaveUsr.Location = New System.Drawing.Point(416, 104)
        Me.CmdSaveUsr.Name = "CmdSaveUsr"
        Me.CmdSaveUsr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdSaveUsr.Size = New System.Drawing.Size(85, 33)
        Me.CmdSaveUsr.TabIndex = 5
        Me.CmdSaveUsr.Text = "Save to file"
        Me.CmdSaveUsr.UseVisualStyleBackColor = False
        '
        'CmdS
        '
        Me.CmdS.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdS.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdS.Location = New System.Drawing.Point(460, 268)
        Me.CmdS.Name = "CmdS"
        Me.CmdS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdS.Size = New System.Drawing.Size(41, 21)
        Me.CmdS.TabIndex = 8
        Me.CmdS.Text = "&Stop"
        Me.CmdS.UseVisualStyleBackColor = False
        '
        'CmdP
        '
        Me.CmdP.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdP.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdP.Location = New System.Drawing.Point(416, 268)
        Me.CmdP.Name = "CmdP"
        Me.CmdP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdP.Size = New System.Drawing.Size(41, 21)
        Me.CmdP.TabIndex = 7
        Me.CmdP.Text = "&Play"
        Me.CmdP.UseVisualStyleBackColor = False
        '
        'MSFlexGrid1
        '
        Me.MSFlexGrid1.Location = New System.Drawing.Point(16, 64)
        Me.MSFlexGrid1.Name = "MSFlexGrid1"
        Me.MSFlexGrid1.OcxState = CType(resources.GetObject("MSFlexGrid1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.MSFlexGrid1.Size = New System.Drawing.Size(393, 256)
        Me.MSFlexGrid1.TabIndex = 0
        '
        'LblMMode
        '
        Me.LblMMode.BackColor = System.Drawing.Color.Black
        Me.LblMMode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblMMode.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblMMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMMode.ForeColor = System.Drawing.Color.Cyan
        Me.LblMMode.Location = New System.Drawing.Point(416, 244)
        Me.LblMMode.Name = "LblMMode"
        Me.LblMMode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblMMode.Size = New System.Drawing.Size(85, 17)
        Me.LblMMode.TabIndex = 14
        Me.LblMMode.Text = "Instrument"
        Me.LblMMode.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblDMode
        '
        Me.LblDMode.BackColor = System.Drawing.Color.Black
        Me.LblDMode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblDMode.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblDMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDMode.ForeColor = System.Drawing.Color.Cyan
        Me.LblDMode.Location = New System.Drawing.Point(416, 204)
        Me.LblDMode.Name = "LblDMode"
        Me.LblDMode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDMode.Size = New System.Drawing.Size(85, 17)
        Me.LblDMode.TabIndex = 27
        Me.LblDMode.Text = "Drum"
        Me.LblDMode.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblGridCaption
        '
        Me.LblGridCaption.BackColor = System.Drawing.Color.Transparent
        Me.LblGridCaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblGridCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGridCaption.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LblGridCaption.Location = New System.Drawing.Point(112, 44)
        Me.LblGridCaption.Name = "LblGridCaption"
        Me.LblGridCaption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblGridCaption.Size = New System.Drawing.Size(88, 17)
        Me.LblGridCaption.TabIndex = 26
        Me.LblGridCaption.Text = "Chord Data List."
        Me.LblGridCaption.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LblKey
        '
        Me.LblKey.BackColor = System.Drawing.Color.Transparent
        Me.LblKey.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblKey.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblKey.ForeColor = System.Drawing.Color.Black
        Me.LblKey.Location = New System.Drawing.Point(296, 44)
        Me.LblKey.Name = "LblKey"
        Me.LblKey.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblKey.Size = New System.Drawing.Size(76, 17)
        Me.LblKey.TabIndex = 21
        Me.LblKey.Text = "A Key"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(212, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(68, 17)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Overall Key:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(416, 228)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(85, 17)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "Instrum. Mode"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblEvent
        '
        Me.LblEvent.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblEvent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblEvent.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblEvent.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblEvent.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LblEvent.Location = New System.Drawing.Point(12, 428)
        Me.LblEvent.Name = "LblEvent"
        Me.LblEvent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblEvent.Size = New System.Drawing.Size(241, 17)
        Me.LblEvent.TabIndex = 25
        Me.LblEvent.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.LblEvent.Visible = False
        '
        'Line5
        '
        Me.Line5.BackColor = System.Drawing.Color.White
        Me.Line5.Location = New System.Drawing.Point(12, 37)
        Me.Line5.Name = "Line5"
        Me.Line5.Size = New System.Drawing.Size(496, 1)
        Me.Line5.TabIndex = 29
        '
        'Line4
        '
        Me.Line4.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line4.Location = New System.Drawing.Point(12, 36)
        Me.Line4.Name = "Line4"
        Me.Line4.Size = New System.Drawing.Size(496, 1)
        Me.Line4.TabIndex = 30
        '
        'Line3
        '
        Me.Line3.BackColor = System.Drawing.Color.White
        Me.Line3.Location = New System.Drawing.Point(12, 325)
        Me.Line3.Name = "Line3"
        Me.Line3.Size = New System.Drawing.Size(496, 1)
        Me.Line3.TabIndex = 31
        '
        'Line2
        '
        Me.Line2.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line2.Location = New System.Drawing.Point(12, 324)
        Me.Line2.Name = "Line2"
        Me.Line2.Size = New System.Drawing.Size(496, 1)
        Me.Line2.TabIndex = 32
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(416, 188)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(85, 17)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Drum Mode"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Shape2
        '
        Me.Shape2.BackColor = System.Drawing.Color.Transparent
        Me.Shape2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Shape2.Location = New System.Drawing.Point(12, 4)
        Me.Shape2.Name = "Shape2"
        Me.Shape2.Size = New System.Drawing.Size(497, 29)
        Me.Shape2.TabIndex = 33
        '
        'Shape1
        '
        Me.Shape1.BackColor = System.Drawing.Color.Transparent
        Me.Shape1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Shape1.Location = New System.Drawing.Point(12, 40)
        Me.Shape1.Name = "Shape1"
        Me.Shape1.Size = New System.Drawing.Size(497, 281)
        Me.Shape1.TabIndex = 35
        '
        'FrmChord
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(521, 405)
        Me.ControlBox = False
        Me.Controls.Add(Me.TxtTips)
        Me.Controls.Add(Me.TxtUsrList)
        Me.Controls.Add(Me.CmdAcceptData)
        Me.Controls.Add(Me.CmdExport)
        Me.Controls.Add(Me.LstTemp)
        Me.Controls.Add(Me.CmdBrowseUsr)
        Me.Controls.Add(Me.CmdHide)
        Me.Controls.Add(Me.CmdSaveUsr)
        Me.Controls.Add(Me.CmdLoadUsr)
        Me.Controls.Add(Me.CmdS)
        Me.Controls.Add(Me.CmdP)
        Me.Controls.Add(Me.MSFlexGrid1)
        Me.Controls.Add(Me.LblMMode)
        Me.Controls.Add(Me.LblDMode)
        Me.Controls.Add(Me.LblGridCaption)
        Me.Controls.Add(Me.LblKey)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.LblEvent)
        Me.Controls.Add(Me.Line5)
        Me.Controls.Add(Me.Line4)
        Me.Controls.Add(Me.Line3)
        Me.Controls.Add(Me.Line2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Shape2)
        Me.Controls.Add(Me.Shape1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(163, 80)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmChord"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Chord List"
        CType(Me.MSFlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents TxtTips As System.Windows.Forms.TextBox
    Public WithEvents CmdAcceptData As System.Windows.Forms.Button
    Public WithEvents CmdExport As System.Windows.Forms.Button
    Public WithEvents LstTemp As System.Windows.Forms.ListBox
    Public WithEvents CmdBrowseUsr As System.Windows.Forms.Button
    Public WithEvents CmdHide As System.Windows.Forms.Button
    Public WithEvents TxtUsrList As System.Windows.Forms.TextBox
    Public WithEvents CmdSaveUsr As System.Windows.Forms.Button
    Public WithEvents CmdLoadUsr As System.Windows.Forms.Button
    Public WithEvents CmdS As System.Windows.Forms.Button
    Public WithEvents CmdP As System.Windows.Forms.Button
    Public WithEvents MSFlexGrid1 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents LblMMode As System.Windows.Forms.Label
    Public WithEvents LblDMode As System.Windows.Forms.Label
    Public WithEvents LblGridCaption As System.Windows.Forms.Label
    Public WithEvents LblKey As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents LblEvent As System.Windows.Forms.Label
    Public WithEvents Line5 As System.Windows.Forms.Label
    Public WithEvents Line4 As System.Windows.Forms.Label
    Public WithEvents Line3 As System.Windows.Forms.Label
    Public WithEvents Line2 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Shape2 As System.Windows.Forms.Label
    Public WithEvents Shape1 As System.Windows.Forms.Label
End Class
