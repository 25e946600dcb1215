<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmKeys
#Region "Windows Form Designer generated code "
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
	Public WithEvents Chk1Key As System.Windows.Forms.CheckBox
	Public WithEvents CmdRemoveAll As System.Windows.Forms.Button
	Public WithEvents CmdRemoveLine As System.Windows.Forms.Button
	Public WithEvents LstKeyUser As System.Windows.Forms.ListBox
	Public WithEvents TxtTips As System.Windows.Forms.TextBox
	Public WithEvents CmdAddLine As System.Windows.Forms.Button
	Public WithEvents TxtKeyName As System.Windows.Forms.TextBox
	Public WithEvents TxtKeyCode As System.Windows.Forms.TextBox
	Public WithEvents TxtMsNo As System.Windows.Forms.TextBox
	Public WithEvents LstKeyChPoints As System.Windows.Forms.ListBox
	Public WithEvents TimerMlMess As System.Windows.Forms.Timer
	Public WithEvents CmdMess As System.Windows.Forms.Button
	Public WithEvents CmdKeyDetect As System.Windows.Forms.Button
	Public WithEvents CmdCancel As System.Windows.Forms.Button
	Public WithEvents CmdOk As System.Windows.Forms.Button
	Public WithEvents CmbKey As System.Windows.Forms.ComboBox
	Public WithEvents Line8 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Line4 As System.Windows.Forms.Label
	Public WithEvents LblKey As System.Windows.Forms.Label
	Public WithEvents Line7 As System.Windows.Forms.Label
	Public WithEvents Line6 As System.Windows.Forms.Label
	Public WithEvents Line5 As System.Windows.Forms.Label
	Public WithEvents Line3 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Line2 As System.Windows.Forms.Label
	Public WithEvents Line1 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents LblSelectTheKey As System.Windows.Forms.Label
	Public WithEvents LblMsNo As System.Windows.Forms.Label
	Public WithEvents LblKeyFindInfo As System.Windows.Forms.Label
	Public WithEvents Shape1 As System.Windows.Forms.Label
	Public WithEvents Shape2 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmKeys))
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.Chk1Key = New System.Windows.Forms.CheckBox
    Me.CmdRemoveAll = New System.Windows.Forms.Button
    Me.CmdRemoveLine = New System.Windows.Forms.Button
    Me.LstKeyUser = New System.Windows.Forms.ListBox
    Me.TxtTips = New System.Windows.Forms.TextBox
    Me.CmdAddLine = New System.Windows.Forms.Button
    Me.TxtKeyName = New System.Windows.Forms.TextBox
    Me.TxtKeyCode = New System.Windows.Forms.TextBox
    Me.TxtMsNo = New System.Windows.Forms.TextBox
    Me.LstKeyChPoints = New System.Windows.Forms.ListBox
    Me.TimerMlMess = New System.Windows.Forms.Timer(Me.components)
    Me.CmdMess = New System.Windows.Forms.Button
    Me.CmdKeyDetect = New System.Windows.Forms.Button
    Me.CmdCancel = New System.Windows.Forms.Button
    Me.CmdOk = New System.Windows.Forms.Button
    Me.CmbKey = New System.Windows.Forms.ComboBox
    Me.Line8 = New System.Windows.Forms.Label
    Me.Label7 = New System.Windows.Forms.Label
    Me.Label6 = New System.Windows.Forms.Label
    Me.Line4 = New System.Windows.Forms.Label
    Me.LblKey = New System.Windows.Forms.Label
    Me.Line7 = New System.Windows.Forms.Label
    Me.Line6 = New System.Windows.Forms.Label
    Me.Line5 = New System.Windows.Forms.Label
    Me.Line3 = New System.Windows.Forms.Label
    Me.Label5 = New System.Windows.Forms.Label
    Me.Label4 = New System.Windows.Forms.Label
    Me.Line2 = New System.Windows.Forms.Label
    Me.Line1 = New System.Windows.Forms.Label
    Me.Label3 = New System.Windows.Forms.Label
    Me.Label2 = New System.Windows.Forms.Label
    Me.Label1 = New System.Windows.Forms.Label
    Me.LblSelectTheKey = New System.Windows.Forms.Label
    Me.LblMsNo = New System.Windows.Forms.Label
    Me.LblKeyFindInfo = New System.Windows.Forms.Label
    Me.Shape1 = New System.Windows.Forms.Label
    Me.Shape2 = New System.Windows.Forms.Label
    Me.SuspendLayout()
    '
    'Chk1Key
    '
    Me.Chk1Key.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.Chk1Key.Cursor = System.Windows.Forms.Cursors.Default
    Me.Chk1Key.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Chk1Key.ForeColor = System.Drawing.Color.Black
    Me.Chk1Key.Location = New System.Drawing.Point(136, 88)
    Me.Chk1Key.Name = "Chk1Key"
    Me.Chk1Key.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Chk1Key.Size = New System.Drawing.Size(77, 17)
    Me.Chk1Key.TabIndex = 25
    Me.Chk1Key.Text = "Single Key"
    Me.Chk1Key.UseVisualStyleBackColor = False
    '
    'CmdRemoveAll
    '
    Me.CmdRemoveAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.CmdRemoveAll.Cursor = System.Windows.Forms.Cursors.Default
    Me.CmdRemoveAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.CmdRemoveAll.ForeColor = System.Drawing.SystemColors.ControlText
    Me.CmdRemoveAll.Location = New System.Drawing.Point(12, 252)
    Me.CmdRemoveAll.Name = "CmdRemoveAll"
    Me.CmdRemoveAll.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.CmdRemoveAll.Size = New System.Drawing.Size(153, 25)
    Me.CmdRemoveAll.TabIndex = 4
    Me.CmdRemoveAll.TabStop = False
    Me.CmdRemoveAll.Text = "Remove all <<<"
    Me.CmdRemoveAll.UseVisualStyleBackColor = False
    '
    'CmdRemoveLine
    '
    Me.CmdRemoveLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.CmdRemoveLine.Cursor = System.Windows.Forms.Cursors.Default
    Me.CmdRemoveLine.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.CmdRemoveLine.ForeColor = System.Drawing.SystemColors.ControlText
    Me.CmdRemoveLine.Location = New System.Drawing.Point(172, 252)
    Me.CmdRemoveLine.Name = "CmdRemoveLine"
    Me.CmdRemoveLine.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.CmdRemoveLine.Size = New System.Drawing.Size(153, 25)
    Me.CmdRemoveLine.TabIndex = 5
    Me.CmdRemoveLine.Text = "Remove one <<"
    Me.CmdRemoveLine.UseVisualStyleBackColor = False
    '
    'LstKeyUser
    '
    Me.LstKeyUser.BackColor = System.Drawing.Color.White
    Me.LstKeyUser.Cursor = System.Windows.Forms.Cursors.Default
    Me.LstKeyUser.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LstKeyUser.ForeColor = System.Drawing.Color.Black
    Me.LstKeyUser.IntegralHeight = False
    Me.LstKeyUser.ItemHeight = 16
    Me.LstKeyUser.Location = New System.Drawing.Point(340, 72)
    Me.LstKeyUser.Name = "LstKeyUser"
    Me.LstKeyUser.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.LstKeyUser.Size = New System.Drawing.Size(129, 178)
    Me.LstKeyUser.Sorted = True
    Me.LstKeyUser.TabIndex = 6
    '
    'TxtTips
    '
    Me.TxtTips.AcceptsReturn = True
    Me.TxtTips.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.TxtTips.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.TxtTips.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TxtTips.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.TxtTips.Location = New System.Drawing.Point(4, 288)
    Me.TxtTips.MaxLength = 0
    Me.TxtTips.Multiline = True
    Me.TxtTips.Name = "TxtTips"
    Me.TxtTips.ReadOnly = True
    Me.TxtTips.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.TxtTips.Size = New System.Drawing.Size(469, 85)
    Me.TxtTips.TabIndex = 21
    Me.TxtTips.TabStop = False
    Me.TxtTips.Text = resources.GetString("TxtTips.Text")
    '
    'CmdAddLine
    '
    Me.CmdAddLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.CmdAddLine.Cursor = System.Windows.Forms.Cursors.Default
    Me.CmdAddLine.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.CmdAddLine.ForeColor = System.Drawing.SystemColors.ControlText
    Me.CmdAddLine.Location = New System.Drawing.Point(244, 152)
    Me.CmdAddLine.Name = "CmdAddLine"
    Me.CmdAddLine.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.CmdAddLine.Size = New System.Drawing.Size(81, 53)
    Me.CmdAddLine.TabIndex = 3
    Me.CmdAddLine.Text = "Add >>"
    Me.CmdAddLine.UseVisualStyleBackColor = False
    '
    'TxtKeyName
    '
    Me.TxtKeyName.AcceptsReturn = True
    Me.TxtKeyName.BackColor = System.Drawing.Color.White
    Me.TxtKeyName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.TxtKeyName.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.TxtKeyName.Enabled = False
    Me.TxtKeyName.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TxtKeyName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
    Me.TxtKeyName.Location = New System.Drawing.Point(40, 416)
    Me.TxtKeyName.MaxLength = 8
    Me.TxtKeyName.Name = "TxtKeyName"
    Me.TxtKeyName.ReadOnly = True
    Me.TxtKeyName.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.TxtKeyName.Size = New System.Drawing.Size(97, 19)
    Me.TxtKeyName.TabIndex = 11
    Me.TxtKeyName.TabStop = False
    Me.TxtKeyName.Text = "C  Major"
    Me.TxtKeyName.Visible = False
    '
    'TxtKeyCode
    '
    Me.TxtKeyCode.AcceptsReturn = True
    Me.TxtKeyCode.BackColor = System.Drawing.Color.White
    Me.TxtKeyCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.TxtKeyCode.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.TxtKeyCode.Enabled = False
    Me.TxtKeyCode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TxtKeyCode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
    Me.TxtKeyCode.Location = New System.Drawing.Point(12, 416)
    Me.TxtKeyCode.MaxLength = 2
    Me.TxtKeyCode.Name = "TxtKeyCode"
    Me.TxtKeyCode.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.TxtKeyCode.Size = New System.Drawing.Size(25, 19)
    Me.TxtKeyCode.TabIndex = 10
    Me.TxtKeyCode.TabStop = False
    Me.TxtKeyCode.Text = "00"
    Me.TxtKeyCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.TxtKeyCode.Visible = False
    '
    'TxtMsNo
    '
    Me.TxtMsNo.AcceptsReturn = True
    Me.TxtMsNo.BackColor = System.Drawing.Color.White
    Me.TxtMsNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.TxtMsNo.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.TxtMsNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TxtMsNo.ForeColor = System.Drawing.Color.Black
    Me.TxtMsNo.Location = New System.Drawing.Point(160, 156)
    Me.TxtMsNo.MaxLength = 3
    Me.TxtMsNo.Name = "TxtMsNo"
    Me.TxtMsNo.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.TxtMsNo.Size = New System.Drawing.Size(33, 19)
    Me.TxtMsNo.TabIndex = 1
    Me.TxtMsNo.Text = "001"
    Me.TxtMsNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'LstKeyChPoints
    '
    Me.LstKeyChPoints.BackColor = System.Drawing.Color.White
    Me.LstKeyChPoints.Cursor = System.Windows.Forms.Cursors.Default
    Me.LstKeyChPoints.Enabled = False
    Me.LstKeyChPoints.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LstKeyChPoints.ForeColor = System.Drawing.Color.Black
    Me.LstKeyChPoints.ItemHeight = 16
    Me.LstKeyChPoints.Location = New System.Drawing.Point(212, 416)
    Me.LstKeyChPoints.Name = "LstKeyChPoints"
    Me.LstKeyChPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.LstKeyChPoints.Size = New System.Drawing.Size(169, 20)
    Me.LstKeyChPoints.Sorted = True
    Me.LstKeyChPoints.TabIndex = 9
    Me.LstKeyChPoints.Visible = False
    '
    'TimerMlMess
    '
    Me.TimerMlMess.Interval = 10000
    '
    'CmdMess
    '
    Me.CmdMess.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.CmdMess.Cursor = System.Windows.Forms.Cursors.Default
    Me.CmdMess.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.CmdMess.ForeColor = System.Drawing.SystemColors.ControlText
    Me.CmdMess.Location = New System.Drawing.Point(140, 412)
    Me.CmdMess.Name = "CmdMess"
    Me.CmdMess.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.CmdMess.Size = New System.Drawing.Size(33, 29)
    Me.CmdMess.TabIndex = 12
    Me.CmdMess.TabStop = False
    Me.CmdMess.Text = "M"
    Me.CmdMess.UseVisualStyleBackColor = False
    Me.CmdMess.Visible = False
    '
    'CmdKeyDetect
    '
    Me.CmdKeyDetect.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.CmdKeyDetect.Cursor = System.Windows.Forms.Cursors.Default
    Me.CmdKeyDetect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.CmdKeyDetect.ForeColor = System.Drawing.SystemColors.ControlText
    Me.CmdKeyDetect.Location = New System.Drawing.Point(220, 84)
    Me.CmdKeyDetect.Name = "CmdKeyDetect"
    Me.CmdKeyDetect.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.CmdKeyDetect.Size = New System.Drawing.Size(105, 25)
    Me.CmdKeyDetect.TabIndex = 0
    Me.CmdKeyDetect.Text = "Auto Detect Keys"
    Me.CmdKeyDetect.UseVisualStyleBackColor = False
    '
    'CmdCancel
    '
    Me.CmdCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.CmdCancel.Cursor = System.Windows.Forms.Cursors.Default
    Me.CmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.CmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
    Me.CmdCancel.Location = New System.Drawing.Point(340, 252)
    Me.CmdCancel.Name = "CmdCancel"
    Me.CmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.CmdCancel.Size = New System.Drawing.Size(61, 25)
    Me.CmdCancel.TabIndex = 7
    Me.CmdCancel.Text = "Cancel"
    Me.CmdCancel.UseVisualStyleBackColor = False
    '
    'CmdOk
    '
    Me.CmdOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.CmdOk.Cursor = System.Windows.Forms.Cursors.Default
    Me.CmdOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.CmdOk.ForeColor = System.Drawing.SystemColors.ControlText
    Me.CmdOk.Location = New System.Drawing.Point(404, 252)
    Me.CmdOk.Name = "CmdOk"
    Me.CmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.CmdOk.Size = New System.Drawing.Size(65, 25)
    Me.CmdOk.TabIndex = 8
    Me.CmdOk.Text = "Save"
    Me.CmdOk.UseVisualStyleBackColor = False
    '
    'CmbKey
    '
    Me.CmbKey.BackColor = System.Drawing.Color.White
    Me.CmbKey.Cursor = System.Windows.Forms.Cursors.Default
    Me.CmbKey.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.CmbKey.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.CmbKey.ForeColor = System.Drawing.Color.Black
    Me.CmbKey.Items.AddRange(New Object() {"C  Major", "A  Minor", "G  Major", "E  Minor", "D  Major", "B  Minor", "A  Major", "F# Minor", "E  Major", "C# Minor", "B  Major", "G# Minor", "F# Major", "D# Minor", "C# Major", "A# Minor", "F  Major", "D  Minor", "Bb Major", "G  Minor", "Eb Major", "C  Minor", "Ab Major", "F  Minor", "Db Major", "Bb Minor", "Gb Major", "Eb Minor"})
    Me.CmbKey.Location = New System.Drawing.Point(144, 180)
    Me.CmbKey.Name = "CmbKey"
    Me.CmbKey.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.CmbKey.Size = New System.Drawing.Size(93, 24)
    Me.CmbKey.TabIndex = 2
    '
    'Line8
    '
    Me.Line8.BackColor = System.Drawing.SystemColors.WindowText
    Me.Line8.Location = New System.Drawing.Point(340, 280)
    Me.Line8.Name = "Line8"
    Me.Line8.Size = New System.Drawing.Size(128, 1)
    Me.Line8.TabIndex = 26
    '
    'Label7
    '
    Me.Label7.BackColor = System.Drawing.Color.Transparent
    Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
    Me.Label7.Location = New System.Drawing.Point(384, 52)
    Me.Label7.Name = "Label7"
    Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label7.Size = New System.Drawing.Size(85, 17)
    Me.Label7.TabIndex = 24
    Me.Label7.Text = "Key"
    Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    'Label6
    '
    Me.Label6.BackColor = System.Drawing.Color.Transparent
    Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
    Me.Label6.Location = New System.Drawing.Point(340, 52)
    Me.Label6.Name = "Label6"
    Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label6.Size = New System.Drawing.Size(37, 17)
    Me.Label6.TabIndex = 23
    Me.Label6.Text = "MsNo"
    Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    'Line4
    '
    Me.Line4.BackColor = System.Drawing.SystemColors.WindowText
    Me.Line4.Location = New System.Drawing.Point(336, 8)
    Me.Line4.Name = "Line4"
    Me.Line4.Size = New System.Drawing.Size(1, 276)
    Me.Line4.TabIndex = 27
    '
    'LblKey
    '
    Me.LblKey.BackColor = System.Drawing.Color.Transparent
    Me.LblKey.Cursor = System.Windows.Forms.Cursors.Default
    Me.LblKey.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LblKey.ForeColor = System.Drawing.Color.Black
    Me.LblKey.Location = New System.Drawing.Point(216, 164)
    Me.LblKey.Name = "LblKey"
    Me.LblKey.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.LblKey.Size = New System.Drawing.Size(21, 13)
    Me.LblKey.TabIndex = 22
    Me.LblKey.Text = "0"
    Me.LblKey.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    'Line7
    '
    Me.Line7.BackColor = System.Drawing.SystemColors.WindowText
    Me.Line7.Location = New System.Drawing.Point(472, 8)
    Me.Line7.Name = "Line7"
    Me.Line7.Size = New System.Drawing.Size(1, 276)
    Me.Line7.TabIndex = 28
    '
    'Line6
    '
    Me.Line6.BackColor = System.Drawing.SystemColors.WindowText
    Me.Line6.Location = New System.Drawing.Point(4, 284)
    Me.Line6.Name = "Line6"
    Me.Line6.Size = New System.Drawing.Size(468, 1)
    Me.Line6.TabIndex = 29
    '
    'Line5
    '
    Me.Line5.BackColor = System.Drawing.SystemColors.WindowText
    Me.Line5.Location = New System.Drawing.Point(4, 8)
    Me.Line5.Name = "Line5"
    Me.Line5.Size = New System.Drawing.Size(1, 276)
    Me.Line5.TabIndex = 30
    '
    'Line3
    '
    Me.Line3.BackColor = System.Drawing.SystemColors.WindowText
    Me.Line3.Location = New System.Drawing.Point(4, 8)
    Me.Line3.Name = "Line3"
    Me.Line3.Size = New System.Drawing.Size(468, 1)
    Me.Line3.TabIndex = 31
    '
    'Label5
    '
    Me.Label5.BackColor = System.Drawing.Color.Transparent
    Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.Label5.Location = New System.Drawing.Point(340, 24)
    Me.Label5.Name = "Label5"
    Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label5.Size = New System.Drawing.Size(129, 17)
    Me.Label5.TabIndex = 20
    Me.Label5.Text = "Key List"
    Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    'Label4
    '
    Me.Label4.BackColor = System.Drawing.Color.Transparent
    Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.Label4.Location = New System.Drawing.Point(8, 24)
    Me.Label4.Name = "Label4"
    Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label4.Size = New System.Drawing.Size(325, 17)
    Me.Label4.TabIndex = 19
    Me.Label4.Text = "How you can do to set key change points in the song"
    Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    'Line2
    '
    Me.Line2.BackColor = System.Drawing.SystemColors.WindowText
    Me.Line2.Location = New System.Drawing.Point(12, 112)
    Me.Line2.Name = "Line2"
    Me.Line2.Size = New System.Drawing.Size(316, 1)
    Me.Line2.TabIndex = 32
    '
    'Line1
    '
    Me.Line1.BackColor = System.Drawing.SystemColors.WindowText
    Me.Line1.Location = New System.Drawing.Point(12, 212)
    Me.Line1.Name = "Line1"
    Me.Line1.Size = New System.Drawing.Size(316, 1)
    Me.Line1.TabIndex = 33
    '
    'Label3
    '
    Me.Label3.BackColor = System.Drawing.Color.Transparent
    Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
    Me.Label3.Location = New System.Drawing.Point(12, 216)
    Me.Label3.Name = "Label3"
    Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label3.Size = New System.Drawing.Size(313, 33)
    Me.Label3.TabIndex = 18
    Me.Label3.Text = "3--To delete an item in the Key List: select the item, and then click <Remove one" & _
        ">, or <Remove all>"
    '
    'Label2
    '
    Me.Label2.BackColor = System.Drawing.Color.Transparent
    Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
    Me.Label2.Location = New System.Drawing.Point(12, 64)
    Me.Label2.Name = "Label2"
    Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label2.Size = New System.Drawing.Size(313, 17)
    Me.Label2.TabIndex = 17
    Me.Label2.Text = "1--You can click this button to run  MU Auto Key Detection"
    '
    'Label1
    '
    Me.Label1.BackColor = System.Drawing.Color.Transparent
    Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
    Me.Label1.Location = New System.Drawing.Point(12, 116)
    Me.Label1.Name = "Label1"
    Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label1.Size = New System.Drawing.Size(313, 29)
    Me.Label1.TabIndex = 16
    Me.Label1.Text = "2--And/Or you can define any key change point here, and then click <Add> button"
    '
    'LblSelectTheKey
    '
    Me.LblSelectTheKey.BackColor = System.Drawing.Color.Transparent
    Me.LblSelectTheKey.Cursor = System.Windows.Forms.Cursors.Default
    Me.LblSelectTheKey.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LblSelectTheKey.ForeColor = System.Drawing.Color.Black
    Me.LblSelectTheKey.Location = New System.Drawing.Point(20, 184)
    Me.LblSelectTheKey.Name = "LblSelectTheKey"
    Me.LblSelectTheKey.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.LblSelectTheKey.Size = New System.Drawing.Size(121, 17)
    Me.LblSelectTheKey.TabIndex = 15
    Me.LblSelectTheKey.Text = "the key will change to :"
    Me.LblSelectTheKey.TextAlign = System.Drawing.ContentAlignment.TopRight
    '
    'LblMsNo
    '
    Me.LblMsNo.BackColor = System.Drawing.Color.Transparent
    Me.LblMsNo.Cursor = System.Windows.Forms.Cursors.Default
    Me.LblMsNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LblMsNo.ForeColor = System.Drawing.Color.Black
    Me.LblMsNo.Location = New System.Drawing.Point(16, 157)
    Me.LblMsNo.Name = "LblMsNo"
    Me.LblMsNo.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.LblMsNo.Size = New System.Drawing.Size(132, 17)
    Me.LblMsNo.TabIndex = 14
    Me.LblMsNo.Text = "At the measure number :"
    Me.LblMsNo.TextAlign = System.Drawing.ContentAlignment.TopRight
    '
    'LblKeyFindInfo
    '
    Me.LblKeyFindInfo.BackColor = System.Drawing.Color.Black
    Me.LblKeyFindInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.LblKeyFindInfo.Cursor = System.Windows.Forms.Cursors.Default
    Me.LblKeyFindInfo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LblKeyFindInfo.ForeColor = System.Drawing.Color.Cyan
    Me.LblKeyFindInfo.Location = New System.Drawing.Point(4, 380)
    Me.LblKeyFindInfo.Name = "LblKeyFindInfo"
    Me.LblKeyFindInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.LblKeyFindInfo.Size = New System.Drawing.Size(469, 17)
    Me.LblKeyFindInfo.TabIndex = 13
    '
    'Shape1
    '
    Me.Shape1.BackColor = System.Drawing.Color.Transparent
    Me.Shape1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.Shape1.Location = New System.Drawing.Point(12, 148)
    Me.Shape1.Name = "Shape1"
    Me.Shape1.Size = New System.Drawing.Size(317, 61)
    Me.Shape1.TabIndex = 34
    '
    'Shape2
    '
    Me.Shape2.BackColor = System.Drawing.Color.Transparent
    Me.Shape2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.Shape2.Location = New System.Drawing.Point(8, 52)
    Me.Shape2.Name = "Shape2"
    Me.Shape2.Size = New System.Drawing.Size(325, 229)
    Me.Shape2.TabIndex = 35
    '
    'FrmKeys
    '
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
    Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
    Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.CausesValidation = False
    Me.ClientSize = New System.Drawing.Size(477, 403)
    Me.ControlBox = False
    Me.Controls.Add(Me.Chk1Key)
    Me.Controls.Add(Me.CmdRemoveAll)
    Me.Controls.Add(Me.CmdRemoveLine)
    Me.Controls.Add(Me.LstKeyUser)
    Me.Controls.Add(Me.TxtTips)
    Me.Controls.Add(Me.CmdAddLine)
    Me.Controls.Add(Me.TxtKeyName)
    Me.Controls.Add(Me.TxtKeyCode)
    Me.Controls.Add(Me.TxtMsNo)
    Me.Controls.Add(Me.LstKeyChPoints)
    Me.Controls.Add(Me.CmdMess)
    Me.Controls.Add(Me.CmdKeyDetect)
    Me.Controls.Add(Me.CmdCancel)
    Me.Controls.Add(Me.CmdOk)
    Me.Controls.Add(Me.CmbKey)
    Me.Controls.Add(Me.Line8)
    Me.Controls.Add(Me.Label7)
    Me.Controls.Add(Me.Label6)
    Me.Controls.Add(Me.Line4)
    Me.Controls.Add(Me.LblKey)
    Me.Controls.Add(Me.Line7)
    Me.Controls.Add(Me.Line6)
    Me.Controls.Add(Me.Line5)
    Me.Controls.Add(Me.Line3)
    Me.Controls.Add(Me.Label5)
    Me.Controls.Add(Me.Label4)
    Me.Controls.Add(Me.Line2)
    Me.Controls.Add(Me.Line1)
    Me.Controls.Add(Me.Label3)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.LblSelectTheKey)
    Me.Controls.Add(Me.LblMsNo)
    Me.Controls.Add(Me.LblKeyFindInfo)
    Me.Controls.Add(Me.Shape1)
    Me.Controls.Add(Me.Shape2)
    Me.Cursor = System.Windows.Forms.Cursors.Default
    Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ForeColor = System.Drawing.Color.Black
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Location = New System.Drawing.Point(3, 22)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "FrmKeys"
    Me.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.ShowIcon = False
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Key Manager"
    Me.ResumeLayout(False)

  End Sub
#End Region 
End Class
