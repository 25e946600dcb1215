Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CmdLoadSet = New System.Windows.Forms.Button()
        Me.CmdSaveSet = New System.Windows.Forms.Button()
        Me.CmdResetI = New System.Windows.Forms.Button()
        Me.CmdResetV = New System.Windows.Forms.Button()
        Me.CmdResetM = New System.Windows.Forms.Button()
        Me.LstSections = New System.Windows.Forms.ListBox()
        Me.LstEcho = New System.Windows.Forms.ListBox()
        Me.LstHa = New System.Windows.Forms.ListBox()
        Me.LblHa = New System.Windows.Forms.Label()
        Me._LblEcho_0 = New System.Windows.Forms.Label()
        Me._LblEcho_1 = New System.Windows.Forms.Label()
        Me._LblBackLevel_1 = New System.Windows.Forms.Label()
        Me._LblBackLevel_0 = New System.Windows.Forms.Label()
        Me.CmdSaveAs = New System.Windows.Forms.Button()
        Me.CmdSave = New System.Windows.Forms.Button()
        Me.OptSty1 = New System.Windows.Forms.RadioButton()
        Me.OptSty2 = New System.Windows.Forms.RadioButton()
        Me.OptSty3 = New System.Windows.Forms.RadioButton()
        Me.OptSty4 = New System.Windows.Forms.RadioButton()
        Me.OptSty5 = New System.Windows.Forms.RadioButton()
        Me.CmdOpt3 = New System.Windows.Forms.Button()
        Me.CmdOpt2 = New System.Windows.Forms.Button()
        Me.CmdOpt1 = New System.Windows.Forms.Button()
        Me.CmdStop = New System.Windows.Forms.Button()
        Me.CmdPause = New System.Windows.Forms.Button()
        Me.CmdPlay = New System.Windows.Forms.Button()
        Me.PicMidiUtility = New System.Windows.Forms.PictureBox()
        Me.CmdAbout = New System.Windows.Forms.Button()
        Me.CmdHelp = New System.Windows.Forms.Button()
        Me.CmdMake = New System.Windows.Forms.Button()
        Me.CmdChords = New System.Windows.Forms.Button()
        Me.CmdStyles = New System.Windows.Forms.Button()
        Me.CmdProceed = New System.Windows.Forms.Button()
        Me.CmdLoadIn = New System.Windows.Forms.Button()
        Me.CmdBrowse = New System.Windows.Forms.Button()
        Me.TimerCr2 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerOnLine = New System.Windows.Forms.Timer(Me.components)
        Me.TimerCr1 = New System.Windows.Forms.Timer(Me.components)
        Me.CmdTestOut = New System.Windows.Forms.Button()
        Me.TimerMess = New System.Windows.Forms.Timer(Me.components)
        Me.CmdMessage = New System.Windows.Forms.Button()
        Me.TimerMidi = New System.Windows.Forms.Timer(Me.components)
        Me.TxtOutName = New System.Windows.Forms.TextBox()
        Me.TxtInName = New System.Windows.Forms.TextBox()
        Me._LblStyLeds_0 = New System.Windows.Forms.Label()
        Me._LblStyLeds_1 = New System.Windows.Forms.Label()
        Me._LblStyLeds_2 = New System.Windows.Forms.Label()
        Me._LblStyLeds_3 = New System.Windows.Forms.Label()
        Me._LblStyLeds_4 = New System.Windows.Forms.Label()
        Me.LblSwPoints = New System.Windows.Forms.Label()
        Me._LblStyle_0 = New System.Windows.Forms.Label()
        Me._LblStyle_4 = New System.Windows.Forms.Label()
        Me._LblStyle_3 = New System.Windows.Forms.Label()
        Me._LineMode_4 = New System.Windows.Forms.Label()
        Me._LineMode_3 = New System.Windows.Forms.Label()
        Me._LineMode_2 = New System.Windows.Forms.Label()
        Me._LineMode_1 = New System.Windows.Forms.Label()
        Me._LineMode_0 = New System.Windows.Forms.Label()
        Me._LblInstM_0 = New System.Windows.Forms.Label()
        Me._LblInstM_4 = New System.Windows.Forms.Label()
        Me._LblInstM_3 = New System.Windows.Forms.Label()
        Me._LblInstM_2 = New System.Windows.Forms.Label()
        Me._LblInstM_1 = New System.Windows.Forms.Label()
        Me._LblProgNum_4 = New System.Windows.Forms.Label()
        Me._LblProgNum_3 = New System.Windows.Forms.Label()
        Me._LblProgNum_2 = New System.Windows.Forms.Label()
        Me._LblProgNum_1 = New System.Windows.Forms.Label()
        Me._LblProgNum_0 = New System.Windows.Forms.Label()
        Me._LblStyle_2 = New System.Windows.Forms.Label()
        Me._LblStyle_1 = New System.Windows.Forms.Label()
        Me._LblGMCode_2 = New System.Windows.Forms.Label()
        Me._LblGMCode_1 = New System.Windows.Forms.Label()
        Me._LblGMCode_0 = New System.Windows.Forms.Label()
        Me.LblVersion = New System.Windows.Forms.Label()
        Me._LblVoice_1 = New System.Windows.Forms.Label()
        Me._LblVoice_0 = New System.Windows.Forms.Label()
        Me._LblLed_5 = New System.Windows.Forms.Label()
        Me._LblLed_4 = New System.Windows.Forms.Label()
        Me._LblLed_3 = New System.Windows.Forms.Label()
        Me._LblLed_2 = New System.Windows.Forms.Label()
        Me._LblLed_1 = New System.Windows.Forms.Label()
        Me._LblLed_0 = New System.Windows.Forms.Label()
        Me.LblMel = New System.Windows.Forms.Label()
        Me.LblAcc = New System.Windows.Forms.Label()
        Me.LblMix = New System.Windows.Forms.Label()
        Me.LblMusicType = New System.Windows.Forms.Label()
        Me.LblMode = New System.Windows.Forms.Label()
        Me._CanGatOut_1 = New System.Windows.Forms.TrackBar()
        Me._CanGatEcho_0 = New System.Windows.Forms.TrackBar()
        Me._CanGatEcho_1 = New System.Windows.Forms.TrackBar()
        Me._CanGatVol_0 = New System.Windows.Forms.TrackBar()
        Me._CanGatVol_1 = New System.Windows.Forms.TrackBar()
        Me._CanGatVol_2 = New System.Windows.Forms.TrackBar()
        Me._CanGatVol_3 = New System.Windows.Forms.TrackBar()
        Me._CanGatVol_4 = New System.Windows.Forms.TrackBar()
        Me._CanGatVol_5 = New System.Windows.Forms.TrackBar()
        Me._PictExit_0 = New System.Windows.Forms.PictureBox()
        Me._PictMini_0 = New System.Windows.Forms.PictureBox()
        Me.BtInPath = New System.Windows.Forms.Button()
        Me.LblViewStyName = New System.Windows.Forms.Label()
        Me.LblTotalMCnt = New System.Windows.Forms.Label()
        Me.LblTotalMeasure = New System.Windows.Forms.Label()
        Me.LblPlayFrom = New System.Windows.Forms.Label()
        Me.LblInName = New System.Windows.Forms.Label()
        Me.ImgPlSign0 = New System.Windows.Forms.Label()
        Me.MMControl1 = New AxMCI.AxMMControl()
        Me.TimerSys = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PicMidiUtility, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._CanGatOut_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._CanGatEcho_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._CanGatEcho_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._CanGatVol_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._CanGatVol_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._CanGatVol_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._CanGatVol_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._CanGatVol_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._CanGatVol_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictExit_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictMini_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MMControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.ReshowDelay = 100
        '
        'CmdLoadSet
        '
        Me.CmdLoadSet.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.CmdLoadSet.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdLoadSet.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdLoadSet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdLoadSet.Location = New System.Drawing.Point(348, 300)
        Me.CmdLoadSet.Name = "CmdLoadSet"
        Me.CmdLoadSet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdLoadSet.Size = New System.Drawing.Size(61, 13)
        Me.CmdLoadSet.TabIndex = 25
        Me.CmdLoadSet.TabStop = False
        Me.ToolTip1.SetToolTip(Me.CmdLoadSet, " Load / Delete User Style ")
        Me.CmdLoadSet.UseVisualStyleBackColor = False
        '
        'CmdSaveSet
        '
        Me.CmdSaveSet.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.CmdSaveSet.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdSaveSet.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSaveSet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdSaveSet.Location = New System.Drawing.Point(276, 300)
        Me.CmdSaveSet.Name = "CmdSaveSet"
        Me.CmdSaveSet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdSaveSet.Size = New System.Drawing.Size(61, 13)
        Me.CmdSaveSet.TabIndex = 24
        Me.CmdSaveSet.TabStop = False
        Me.ToolTip1.SetToolTip(Me.CmdSaveSet, " Save current settings as an User Style ")
        Me.CmdSaveSet.UseVisualStyleBackColor = False
        '
        'CmdResetI
        '
        Me.CmdResetI.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.CmdResetI.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdResetI.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdResetI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdResetI.Location = New System.Drawing.Point(276, 256)
        Me.CmdResetI.Name = "CmdResetI"
        Me.CmdResetI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdResetI.Size = New System.Drawing.Size(25, 11)
        Me.CmdResetI.TabIndex = 26
        Me.CmdResetI.TabStop = False
        Me.ToolTip1.SetToolTip(Me.CmdResetI, " Reset Codes to default ")
        Me.CmdResetI.UseVisualStyleBackColor = False
        '
        'CmdResetV
        '
        Me.CmdResetV.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.CmdResetV.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdResetV.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdResetV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdResetV.Location = New System.Drawing.Point(308, 256)
        Me.CmdResetV.Name = "CmdResetV"
        Me.CmdResetV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdResetV.Size = New System.Drawing.Size(77, 11)
        Me.CmdResetV.TabIndex = 27
        Me.CmdResetV.TabStop = False
        Me.ToolTip1.SetToolTip(Me.CmdResetV, " Reset Volumes to default ")
        Me.CmdResetV.UseVisualStyleBackColor = False
        '
        'CmdResetM
        '
        Me.CmdResetM.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.CmdResetM.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdResetM.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdResetM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdResetM.Location = New System.Drawing.Point(392, 256)
        Me.CmdResetM.Name = "CmdResetM"
        Me.CmdResetM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdResetM.Size = New System.Drawing.Size(17, 11)
        Me.CmdResetM.TabIndex = 28
        Me.CmdResetM.TabStop = False
        Me.ToolTip1.SetToolTip(Me.CmdResetM, " Reset Modes to default ")
        Me.CmdResetM.UseVisualStyleBackColor = False
        '
        'LstSections
        '
        Me.LstSections.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.LstSections.Cursor = System.Windows.Forms.Cursors.Default
        Me.LstSections.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstSections.ForeColor = System.Drawing.Color.Black
        Me.LstSections.IntegralHeight = False
        Me.LstSections.Location = New System.Drawing.Point(420, 249)
        Me.LstSections.Name = "LstSections"
        Me.LstSections.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LstSections.Size = New System.Drawing.Size(181, 63)
        Me.LstSections.TabIndex = 52
        Me.LstSections.TabStop = False
        '
        'LstEcho
        '
        Me.LstEcho.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.LstEcho.Cursor = System.Windows.Forms.Cursors.Default
        Me.LstEcho.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstEcho.ForeColor = System.Drawing.Color.Black
        Me.LstEcho.IntegralHeight = False
        Me.LstEcho.Location = New System.Drawing.Point(420, 186)
        Me.LstEcho.Name = "LstEcho"
        Me.LstEcho.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LstEcho.Size = New System.Drawing.Size(181, 47)
        Me.LstEcho.TabIndex = 30
        Me.LstEcho.TabStop = False
        '
        'LstHa
        '
        Me.LstHa.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.LstHa.Cursor = System.Windows.Forms.Cursors.Default
        Me.LstHa.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstHa.ForeColor = System.Drawing.Color.Black
        Me.LstHa.IntegralHeight = False
        Me.LstHa.ItemHeight = 16
        Me.LstHa.Location = New System.Drawing.Point(96, 200)
        Me.LstHa.Name = "LstHa"
        Me.LstHa.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LstHa.Size = New System.Drawing.Size(169, 113)
        Me.LstHa.TabIndex = 32
        Me.LstHa.TabStop = False
        '
        'LblHa
        '
        Me.LblHa.BackColor = System.Drawing.Color.Black
        Me.LblHa.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblHa.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblHa.ForeColor = System.Drawing.Color.Cyan
        Me.LblHa.Location = New System.Drawing.Point(220, 456)
        Me.LblHa.Name = "LblHa"
        Me.LblHa.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblHa.Size = New System.Drawing.Size(29, 13)
        Me.LblHa.TabIndex = 16
        Me.LblHa.Text = "0"
        Me.LblHa.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.LblHa.UseMnemonic = False
        Me.LblHa.Visible = False
        '
        '_LblEcho_0
        '
        Me._LblEcho_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me._LblEcho_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._LblEcho_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblEcho_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblEcho_0.ForeColor = System.Drawing.Color.Black
        Me._LblEcho_0.Location = New System.Drawing.Point(468, 144)
        Me._LblEcho_0.Name = "_LblEcho_0"
        Me._LblEcho_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblEcho_0.Size = New System.Drawing.Size(29, 17)
        Me._LblEcho_0.TabIndex = 29
        Me._LblEcho_0.Text = "001"
        Me._LblEcho_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LblEcho_1
        '
        Me._LblEcho_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me._LblEcho_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._LblEcho_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblEcho_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblEcho_1.ForeColor = System.Drawing.Color.Black
        Me._LblEcho_1.Location = New System.Drawing.Point(468, 164)
        Me._LblEcho_1.Name = "_LblEcho_1"
        Me._LblEcho_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblEcho_1.Size = New System.Drawing.Size(29, 17)
        Me._LblEcho_1.TabIndex = 45
        Me._LblEcho_1.Text = "002"
        Me._LblEcho_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LblBackLevel_1
        '
        Me._LblBackLevel_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me._LblBackLevel_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._LblBackLevel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblBackLevel_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblBackLevel_1.ForeColor = System.Drawing.Color.Black
        Me._LblBackLevel_1.Location = New System.Drawing.Point(496, 164)
        Me._LblBackLevel_1.Name = "_LblBackLevel_1"
        Me._LblBackLevel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblBackLevel_1.Size = New System.Drawing.Size(25, 17)
        Me._LblBackLevel_1.TabIndex = 46
        Me._LblBackLevel_1.Text = "0"
        Me._LblBackLevel_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LblBackLevel_0
        '
        Me._LblBackLevel_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me._LblBackLevel_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._LblBackLevel_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblBackLevel_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblBackLevel_0.ForeColor = System.Drawing.Color.Black
        Me._LblBackLevel_0.Location = New System.Drawing.Point(496, 144)
        Me._LblBackLevel_0.Name = "_LblBackLevel_0"
        Me._LblBackLevel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblBackLevel_0.Size = New System.Drawing.Size(25, 17)
        Me._LblBackLevel_0.TabIndex = 22
        Me._LblBackLevel_0.Text = "0"
        Me._LblBackLevel_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'CmdSaveAs
        '
        Me.CmdSaveAs.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.CmdSaveAs.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdSaveAs.Enabled = False
        Me.CmdSaveAs.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CmdSaveAs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSaveAs.ForeColor = System.Drawing.Color.White
        Me.CmdSaveAs.Location = New System.Drawing.Point(420, 94)
        Me.CmdSaveAs.Name = "CmdSaveAs"
        Me.CmdSaveAs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdSaveAs.Size = New System.Drawing.Size(96, 21)
        Me.CmdSaveAs.TabIndex = 98
        Me.CmdSaveAs.TabStop = False
        Me.CmdSaveAs.Text = "Save as ..."
        Me.CmdSaveAs.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdSaveAs.UseVisualStyleBackColor = False
        '
        'CmdSave
        '
        Me.CmdSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.CmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdSave.Enabled = False
        Me.CmdSave.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CmdSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSave.ForeColor = System.Drawing.Color.White
        Me.CmdSave.Location = New System.Drawing.Point(522, 94)
        Me.CmdSave.Name = "CmdSave"
        Me.CmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdSave.Size = New System.Drawing.Size(79, 21)
        Me.CmdSave.TabIndex = 97
        Me.CmdSave.TabStop = False
        Me.CmdSave.Text = "Quick Save"
        Me.CmdSave.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdSave.UseVisualStyleBackColor = False
        '
        'OptSty1
        '
        Me.OptSty1.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptSty1.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.OptSty1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.OptSty1.CausesValidation = False
        Me.OptSty1.Checked = True
        Me.OptSty1.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptSty1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptSty1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.OptSty1.Image = CType(resources.GetObject("OptSty1.Image"), System.Drawing.Image)
        Me.OptSty1.Location = New System.Drawing.Point(284, 280)
        Me.OptSty1.Name = "OptSty1"
        Me.OptSty1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptSty1.Size = New System.Drawing.Size(21, 14)
        Me.OptSty1.TabIndex = 19
        Me.OptSty1.TabStop = True
        Me.OptSty1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.OptSty1.UseVisualStyleBackColor = False
        '
        'OptSty2
        '
        Me.OptSty2.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptSty2.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.OptSty2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.OptSty2.CausesValidation = False
        Me.OptSty2.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptSty2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptSty2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.OptSty2.Image = CType(resources.GetObject("OptSty2.Image"), System.Drawing.Image)
        Me.OptSty2.Location = New System.Drawing.Point(308, 280)
        Me.OptSty2.Name = "OptSty2"
        Me.OptSty2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptSty2.Size = New System.Drawing.Size(21, 14)
        Me.OptSty2.TabIndex = 20
        Me.OptSty2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.OptSty2.UseVisualStyleBackColor = False
        '
        'OptSty3
        '
        Me.OptSty3.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptSty3.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.OptSty3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.OptSty3.CausesValidation = False
        Me.OptSty3.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptSty3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptSty3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.OptSty3.Image = CType(resources.GetObject("OptSty3.Image"), System.Drawing.Image)
        Me.OptSty3.Location = New System.Drawing.Point(332, 280)
        Me.OptSty3.Name = "OptSty3"
        Me.OptSty3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptSty3.Size = New System.Drawing.Size(21, 14)
        Me.OptSty3.TabIndex = 21
        Me.OptSty3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.OptSty3.UseVisualStyleBackColor = False
        '
        'OptSty4
        '
        Me.OptSty4.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptSty4.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.OptSty4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.OptSty4.CausesValidation = False
        Me.OptSty4.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptSty4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptSty4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.OptSty4.Image = CType(resources.GetObject("OptSty4.Image"), System.Drawing.Image)
        Me.OptSty4.Location = New System.Drawing.Point(356, 280)
        Me.OptSty4.Name = "OptSty4"
        Me.OptSty4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptSty4.Size = New System.Drawing.Size(21, 14)
        Me.OptSty4.TabIndex = 22
        Me.OptSty4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.OptSty4.UseVisualStyleBackColor = False
        '
        'OptSty5
        '
        Me.OptSty5.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptSty5.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.OptSty5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.OptSty5.CausesValidation = False
        Me.OptSty5.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptSty5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptSty5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.OptSty5.Image = CType(resources.GetObject("OptSty5.Image"), System.Drawing.Image)
        Me.OptSty5.Location = New System.Drawing.Point(380, 280)
        Me.OptSty5.Name = "OptSty5"
        Me.OptSty5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptSty5.Size = New System.Drawing.Size(21, 14)
        Me.OptSty5.TabIndex = 23
        Me.OptSty5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.OptSty5.UseVisualStyleBackColor = False
        '
        'CmdOpt3
        '
        Me.CmdOpt3.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.CmdOpt3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CmdOpt3.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdOpt3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdOpt3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOpt3.Image = CType(resources.GetObject("CmdOpt3.Image"), System.Drawing.Image)
        Me.CmdOpt3.Location = New System.Drawing.Point(244, 180)
        Me.CmdOpt3.Name = "CmdOpt3"
        Me.CmdOpt3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdOpt3.Size = New System.Drawing.Size(21, 17)
        Me.CmdOpt3.TabIndex = 85
        Me.CmdOpt3.TabStop = False
        Me.CmdOpt3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdOpt3.UseVisualStyleBackColor = False
        '
        'CmdOpt2
        '
        Me.CmdOpt2.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.CmdOpt2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CmdOpt2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdOpt2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOpt2.Image = CType(resources.GetObject("CmdOpt2.Image"), System.Drawing.Image)
        Me.CmdOpt2.Location = New System.Drawing.Point(244, 160)
        Me.CmdOpt2.Name = "CmdOpt2"
        Me.CmdOpt2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdOpt2.Size = New System.Drawing.Size(21, 17)
        Me.CmdOpt2.TabIndex = 84
        Me.CmdOpt2.TabStop = False
        Me.CmdOpt2.UseVisualStyleBackColor = False
        '
        'CmdOpt1
        '
        Me.CmdOpt1.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.CmdOpt1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CmdOpt1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdOpt1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdOpt1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOpt1.Image = CType(resources.GetObject("CmdOpt1.Image"), System.Drawing.Image)
        Me.CmdOpt1.Location = New System.Drawing.Point(244, 140)
        Me.CmdOpt1.Name = "CmdOpt1"
        Me.CmdOpt1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdOpt1.Size = New System.Drawing.Size(21, 17)
        Me.CmdOpt1.TabIndex = 83
        Me.CmdOpt1.TabStop = False
        Me.CmdOpt1.UseVisualStyleBackColor = False
        '
        'CmdStop
        '
        Me.CmdStop.BackColor = System.Drawing.Color.FromArgb(CType(CType(92, Byte), Integer), CType(CType(132, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.CmdStop.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdStop.Enabled = False
        Me.CmdStop.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CmdStop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdStop.ForeColor = System.Drawing.Color.White
        Me.CmdStop.Location = New System.Drawing.Point(372, 373)
        Me.CmdStop.Name = "CmdStop"
        Me.CmdStop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdStop.Size = New System.Drawing.Size(57, 25)
        Me.CmdStop.TabIndex = 9
        Me.CmdStop.Text = "Stop"
        Me.CmdStop.UseVisualStyleBackColor = False
        '
        'CmdPause
        '
        Me.CmdPause.BackColor = System.Drawing.Color.FromArgb(CType(CType(92, Byte), Integer), CType(CType(132, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.CmdPause.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdPause.Enabled = False
        Me.CmdPause.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CmdPause.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdPause.ForeColor = System.Drawing.Color.White
        Me.CmdPause.Location = New System.Drawing.Point(311, 373)
        Me.CmdPause.Name = "CmdPause"
        Me.CmdPause.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdPause.Size = New System.Drawing.Size(57, 25)
        Me.CmdPause.TabIndex = 8
        Me.CmdPause.Text = "Pause"
        Me.CmdPause.UseVisualStyleBackColor = False
        '
        'CmdPlay
        '
        Me.CmdPlay.BackColor = System.Drawing.Color.FromArgb(CType(CType(92, Byte), Integer), CType(CType(132, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.CmdPlay.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdPlay.Enabled = False
        Me.CmdPlay.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CmdPlay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdPlay.ForeColor = System.Drawing.Color.White
        Me.CmdPlay.Location = New System.Drawing.Point(250, 373)
        Me.CmdPlay.Name = "CmdPlay"
        Me.CmdPlay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdPlay.Size = New System.Drawing.Size(57, 25)
        Me.CmdPlay.TabIndex = 7
        Me.CmdPlay.Text = "Play"
        Me.CmdPlay.UseVisualStyleBackColor = False
        '
        'PicMidiUtility
        '
        Me.PicMidiUtility.BackColor = System.Drawing.SystemColors.Window
        Me.PicMidiUtility.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicMidiUtility.Cursor = System.Windows.Forms.Cursors.Default
        Me.PicMidiUtility.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PicMidiUtility.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PicMidiUtility.Image = CType(resources.GetObject("PicMidiUtility.Image"), System.Drawing.Image)
        Me.PicMidiUtility.Location = New System.Drawing.Point(92, 42)
        Me.PicMidiUtility.Name = "PicMidiUtility"
        Me.PicMidiUtility.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PicMidiUtility.Size = New System.Drawing.Size(513, 47)
        Me.PicMidiUtility.TabIndex = 0
        Me.PicMidiUtility.TabStop = False
        '
        'CmdAbout
        '
        Me.CmdAbout.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.CmdAbout.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAbout.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CmdAbout.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdAbout.ForeColor = System.Drawing.Color.White
        Me.CmdAbout.Location = New System.Drawing.Point(192, 10)
        Me.CmdAbout.Name = "CmdAbout"
        Me.CmdAbout.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAbout.Size = New System.Drawing.Size(73, 21)
        Me.CmdAbout.TabIndex = 69
        Me.CmdAbout.TabStop = False
        Me.CmdAbout.Text = "About"
        Me.CmdAbout.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdAbout.UseVisualStyleBackColor = False
        '
        'CmdHelp
        '
        Me.CmdHelp.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.CmdHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdHelp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CmdHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdHelp.ForeColor = System.Drawing.Color.White
        Me.CmdHelp.Location = New System.Drawing.Point(97, 10)
        Me.CmdHelp.Name = "CmdHelp"
        Me.CmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdHelp.Size = New System.Drawing.Size(73, 21)
        Me.CmdHelp.TabIndex = 68
        Me.CmdHelp.TabStop = False
        Me.CmdHelp.Text = "Help"
        Me.CmdHelp.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdHelp.UseVisualStyleBackColor = False
        '
        'CmdMake
        '
        Me.CmdMake.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.CmdMake.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdMake.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CmdMake.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdMake.ForeColor = System.Drawing.Color.Yellow
        Me.CmdMake.Location = New System.Drawing.Point(15, 248)
        Me.CmdMake.Name = "CmdMake"
        Me.CmdMake.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdMake.Size = New System.Drawing.Size(69, 29)
        Me.CmdMake.TabIndex = 5
        Me.CmdMake.Text = "Make"
        Me.CmdMake.UseVisualStyleBackColor = False
        '
        'CmdChords
        '
        Me.CmdChords.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.CmdChords.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdChords.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CmdChords.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdChords.ForeColor = System.Drawing.Color.Yellow
        Me.CmdChords.Location = New System.Drawing.Point(15, 217)
        Me.CmdChords.Name = "CmdChords"
        Me.CmdChords.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdChords.Size = New System.Drawing.Size(69, 29)
        Me.CmdChords.TabIndex = 4
        Me.CmdChords.Text = "Chords"
        Me.CmdChords.UseVisualStyleBackColor = False
        '
        'CmdStyles
        '
        Me.CmdStyles.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.CmdStyles.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdStyles.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CmdStyles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdStyles.ForeColor = System.Drawing.Color.Yellow
        Me.CmdStyles.Location = New System.Drawing.Point(15, 186)
        Me.CmdStyles.Name = "CmdStyles"
        Me.CmdStyles.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdStyles.Size = New System.Drawing.Size(69, 29)
        Me.CmdStyles.TabIndex = 3
        Me.CmdStyles.Text = "Styles"
        Me.CmdStyles.UseVisualStyleBackColor = False
        '
        'CmdProceed
        '
        Me.CmdProceed.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.CmdProceed.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdProceed.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CmdProceed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdProceed.ForeColor = System.Drawing.Color.Yellow
        Me.CmdProceed.Location = New System.Drawing.Point(15, 155)
        Me.CmdProceed.Name = "CmdProceed"
        Me.CmdProceed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdProceed.Size = New System.Drawing.Size(69, 29)
        Me.CmdProceed.TabIndex = 2
        Me.CmdProceed.Text = "Proceed"
        Me.CmdProceed.UseVisualStyleBackColor = False
        '
        'CmdLoadIn
        '
        Me.CmdLoadIn.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.CmdLoadIn.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdLoadIn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CmdLoadIn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdLoadIn.ForeColor = System.Drawing.Color.Yellow
        Me.CmdLoadIn.Location = New System.Drawing.Point(15, 124)
        Me.CmdLoadIn.Name = "CmdLoadIn"
        Me.CmdLoadIn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdLoadIn.Size = New System.Drawing.Size(69, 29)
        Me.CmdLoadIn.TabIndex = 1
        Me.CmdLoadIn.Text = "Load in"
        Me.CmdLoadIn.UseVisualStyleBackColor = False
        '
        'CmdBrowse
        '
        Me.CmdBrowse.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.CmdBrowse.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CmdBrowse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdBrowse.ForeColor = System.Drawing.Color.Yellow
        Me.CmdBrowse.Location = New System.Drawing.Point(15, 89)
        Me.CmdBrowse.Name = "CmdBrowse"
        Me.CmdBrowse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdBrowse.Size = New System.Drawing.Size(69, 29)
        Me.CmdBrowse.TabIndex = 0
        Me.CmdBrowse.Text = "Browse"
        Me.CmdBrowse.UseVisualStyleBackColor = False
        '
        'TimerCr2
        '
        Me.TimerCr2.Interval = 1000
        '
        'TimerOnLine
        '
        Me.TimerOnLine.Interval = 500
        '
        'TimerCr1
        '
        Me.TimerCr1.Interval = 1000
        '
        'CmdTestOut
        '
        Me.CmdTestOut.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.CmdTestOut.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdTestOut.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CmdTestOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdTestOut.ForeColor = System.Drawing.Color.Yellow
        Me.CmdTestOut.Location = New System.Drawing.Point(15, 289)
        Me.CmdTestOut.Name = "CmdTestOut"
        Me.CmdTestOut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdTestOut.Size = New System.Drawing.Size(69, 29)
        Me.CmdTestOut.TabIndex = 6
        Me.CmdTestOut.Text = "Test/End"
        Me.CmdTestOut.UseVisualStyleBackColor = False
        '
        'TimerMess
        '
        Me.TimerMess.Interval = 5000
        '
        'CmdMessage
        '
        Me.CmdMessage.BackColor = System.Drawing.SystemColors.Control
        Me.CmdMessage.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdMessage.Enabled = False
        Me.CmdMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdMessage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdMessage.Location = New System.Drawing.Point(28, 448)
        Me.CmdMessage.Name = "CmdMessage"
        Me.CmdMessage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdMessage.Size = New System.Drawing.Size(68, 21)
        Me.CmdMessage.TabIndex = 43
        Me.CmdMessage.TabStop = False
        Me.CmdMessage.Text = "Message"
        Me.CmdMessage.UseVisualStyleBackColor = False
        Me.CmdMessage.Visible = False
        '
        'TimerMidi
        '
        Me.TimerMidi.Interval = 200
        '
        'TxtOutName
        '
        Me.TxtOutName.AcceptsReturn = True
        Me.TxtOutName.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.TxtOutName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtOutName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtOutName.ForeColor = System.Drawing.Color.Black
        Me.TxtOutName.Location = New System.Drawing.Point(420, 116)
        Me.TxtOutName.MaxLength = 0
        Me.TxtOutName.Name = "TxtOutName"
        Me.TxtOutName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtOutName.Size = New System.Drawing.Size(181, 22)
        Me.TxtOutName.TabIndex = 4
        Me.TxtOutName.TabStop = False
        Me.TxtOutName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtInName
        '
        Me.TxtInName.AcceptsReturn = True
        Me.TxtInName.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.TxtInName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtInName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtInName.ForeColor = System.Drawing.Color.Black
        Me.TxtInName.Location = New System.Drawing.Point(96, 116)
        Me.TxtInName.MaxLength = 0
        Me.TxtInName.Name = "TxtInName"
        Me.TxtInName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtInName.Size = New System.Drawing.Size(169, 22)
        Me.TxtInName.TabIndex = 2
        Me.TxtInName.TabStop = False
        Me.TxtInName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_LblStyLeds_0
        '
        Me._LblStyLeds_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._LblStyLeds_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._LblStyLeds_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblStyLeds_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblStyLeds_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._LblStyLeds_0.Location = New System.Drawing.Point(288, 272)
        Me._LblStyLeds_0.Name = "_LblStyLeds_0"
        Me._LblStyLeds_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblStyLeds_0.Size = New System.Drawing.Size(13, 5)
        Me._LblStyLeds_0.TabIndex = 95
        Me._LblStyLeds_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LblStyLeds_1
        '
        Me._LblStyLeds_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._LblStyLeds_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._LblStyLeds_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblStyLeds_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblStyLeds_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._LblStyLeds_1.Location = New System.Drawing.Point(312, 272)
        Me._LblStyLeds_1.Name = "_LblStyLeds_1"
        Me._LblStyLeds_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblStyLeds_1.Size = New System.Drawing.Size(13, 5)
        Me._LblStyLeds_1.TabIndex = 94
        Me._LblStyLeds_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LblStyLeds_2
        '
        Me._LblStyLeds_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._LblStyLeds_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._LblStyLeds_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblStyLeds_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblStyLeds_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._LblStyLeds_2.Location = New System.Drawing.Point(336, 272)
        Me._LblStyLeds_2.Name = "_LblStyLeds_2"
        Me._LblStyLeds_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblStyLeds_2.Size = New System.Drawing.Size(13, 5)
        Me._LblStyLeds_2.TabIndex = 93
        Me._LblStyLeds_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LblStyLeds_3
        '
        Me._LblStyLeds_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._LblStyLeds_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._LblStyLeds_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblStyLeds_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblStyLeds_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._LblStyLeds_3.Location = New System.Drawing.Point(360, 272)
        Me._LblStyLeds_3.Name = "_LblStyLeds_3"
        Me._LblStyLeds_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblStyLeds_3.Size = New System.Drawing.Size(13, 5)
        Me._LblStyLeds_3.TabIndex = 92
        Me._LblStyLeds_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LblStyLeds_4
        '
        Me._LblStyLeds_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._LblStyLeds_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._LblStyLeds_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblStyLeds_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblStyLeds_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._LblStyLeds_4.Location = New System.Drawing.Point(384, 272)
        Me._LblStyLeds_4.Name = "_LblStyLeds_4"
        Me._LblStyLeds_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblStyLeds_4.Size = New System.Drawing.Size(13, 5)
        Me._LblStyLeds_4.TabIndex = 91
        Me._LblStyLeds_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblSwPoints
        '
        Me.LblSwPoints.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.LblSwPoints.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblSwPoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSwPoints.ForeColor = System.Drawing.Color.Black
        Me.LblSwPoints.Location = New System.Drawing.Point(420, 232)
        Me.LblSwPoints.Name = "LblSwPoints"
        Me.LblSwPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblSwPoints.Size = New System.Drawing.Size(181, 16)
        Me.LblSwPoints.TabIndex = 55
        Me.LblSwPoints.Text = "Style switch points"
        Me.LblSwPoints.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LblStyle_0
        '
        Me._LblStyle_0.BackColor = System.Drawing.Color.Transparent
        Me._LblStyle_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._LblStyle_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblStyle_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblStyle_0.ForeColor = System.Drawing.Color.White
        Me._LblStyle_0.Location = New System.Drawing.Point(443, 418)
        Me._LblStyle_0.Name = "_LblStyle_0"
        Me._LblStyle_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblStyle_0.Size = New System.Drawing.Size(141, 15)
        Me._LblStyle_0.TabIndex = 6
        Me._LblStyle_0.Text = "Style Name"
        Me._LblStyle_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._LblStyle_0.Visible = False
        '
        '_LblStyle_4
        '
        Me._LblStyle_4.BackColor = System.Drawing.Color.Transparent
        Me._LblStyle_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._LblStyle_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblStyle_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblStyle_4.ForeColor = System.Drawing.Color.White
        Me._LblStyle_4.Location = New System.Drawing.Point(443, 479)
        Me._LblStyle_4.Name = "_LblStyle_4"
        Me._LblStyle_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblStyle_4.Size = New System.Drawing.Size(141, 15)
        Me._LblStyle_4.TabIndex = 61
        Me._LblStyle_4.Text = "Style Name"
        Me._LblStyle_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._LblStyle_4.Visible = False
        '
        '_LblStyle_3
        '
        Me._LblStyle_3.BackColor = System.Drawing.Color.Transparent
        Me._LblStyle_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._LblStyle_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblStyle_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblStyle_3.ForeColor = System.Drawing.Color.White
        Me._LblStyle_3.Location = New System.Drawing.Point(443, 464)
        Me._LblStyle_3.Name = "_LblStyle_3"
        Me._LblStyle_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblStyle_3.Size = New System.Drawing.Size(141, 15)
        Me._LblStyle_3.TabIndex = 60
        Me._LblStyle_3.Text = "Style Name"
        Me._LblStyle_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._LblStyle_3.Visible = False
        '
        '_LineMode_4
        '
        Me._LineMode_4.BackColor = System.Drawing.Color.Navy
        Me._LineMode_4.Location = New System.Drawing.Point(392, 231)
        Me._LineMode_4.Name = "_LineMode_4"
        Me._LineMode_4.Size = New System.Drawing.Size(17, 2)
        Me._LineMode_4.TabIndex = 99
        Me._LineMode_4.Visible = False
        '
        '_LineMode_3
        '
        Me._LineMode_3.BackColor = System.Drawing.Color.Navy
        Me._LineMode_3.Location = New System.Drawing.Point(392, 211)
        Me._LineMode_3.Name = "_LineMode_3"
        Me._LineMode_3.Size = New System.Drawing.Size(17, 2)
        Me._LineMode_3.TabIndex = 100
        Me._LineMode_3.Visible = False
        '
        '_LineMode_2
        '
        Me._LineMode_2.BackColor = System.Drawing.Color.Navy
        Me._LineMode_2.Location = New System.Drawing.Point(392, 191)
        Me._LineMode_2.Name = "_LineMode_2"
        Me._LineMode_2.Size = New System.Drawing.Size(17, 2)
        Me._LineMode_2.TabIndex = 101
        Me._LineMode_2.Visible = False
        '
        '_LineMode_1
        '
        Me._LineMode_1.BackColor = System.Drawing.Color.Navy
        Me._LineMode_1.Location = New System.Drawing.Point(392, 171)
        Me._LineMode_1.Name = "_LineMode_1"
        Me._LineMode_1.Size = New System.Drawing.Size(17, 2)
        Me._LineMode_1.TabIndex = 102
        Me._LineMode_1.Visible = False
        '
        '_LineMode_0
        '
        Me._LineMode_0.BackColor = System.Drawing.Color.Navy
        Me._LineMode_0.Location = New System.Drawing.Point(392, 151)
        Me._LineMode_0.Name = "_LineMode_0"
        Me._LineMode_0.Size = New System.Drawing.Size(17, 2)
        Me._LineMode_0.TabIndex = 103
        Me._LineMode_0.Visible = False
        '
        '_LblInstM_0
        '
        Me._LblInstM_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me._LblInstM_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._LblInstM_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblInstM_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblInstM_0.ForeColor = System.Drawing.Color.Black
        Me._LblInstM_0.Location = New System.Drawing.Point(392, 136)
        Me._LblInstM_0.Name = "_LblInstM_0"
        Me._LblInstM_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblInstM_0.Size = New System.Drawing.Size(17, 17)
        Me._LblInstM_0.TabIndex = 17
        Me._LblInstM_0.Text = "0"
        Me._LblInstM_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LblInstM_4
        '
        Me._LblInstM_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me._LblInstM_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._LblInstM_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblInstM_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblInstM_4.ForeColor = System.Drawing.Color.Black
        Me._LblInstM_4.Location = New System.Drawing.Point(392, 216)
        Me._LblInstM_4.Name = "_LblInstM_4"
        Me._LblInstM_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblInstM_4.Size = New System.Drawing.Size(17, 17)
        Me._LblInstM_4.TabIndex = 21
        Me._LblInstM_4.Text = "1"
        Me._LblInstM_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LblInstM_3
        '
        Me._LblInstM_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me._LblInstM_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._LblInstM_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblInstM_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblInstM_3.ForeColor = System.Drawing.Color.Black
        Me._LblInstM_3.Location = New System.Drawing.Point(392, 196)
        Me._LblInstM_3.Name = "_LblInstM_3"
        Me._LblInstM_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblInstM_3.Size = New System.Drawing.Size(17, 17)
        Me._LblInstM_3.TabIndex = 20
        Me._LblInstM_3.Text = "0"
        Me._LblInstM_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LblInstM_2
        '
        Me._LblInstM_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me._LblInstM_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._LblInstM_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblInstM_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblInstM_2.ForeColor = System.Drawing.Color.Black
        Me._LblInstM_2.Location = New System.Drawing.Point(392, 176)
        Me._LblInstM_2.Name = "_LblInstM_2"
        Me._LblInstM_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblInstM_2.Size = New System.Drawing.Size(17, 17)
        Me._LblInstM_2.TabIndex = 19
        Me._LblInstM_2.Text = "0"
        Me._LblInstM_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LblInstM_1
        '
        Me._LblInstM_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me._LblInstM_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._LblInstM_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblInstM_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblInstM_1.ForeColor = System.Drawing.Color.Black
        Me._LblInstM_1.Location = New System.Drawing.Point(392, 156)
        Me._LblInstM_1.Name = "_LblInstM_1"
        Me._LblInstM_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblInstM_1.Size = New System.Drawing.Size(17, 17)
        Me._LblInstM_1.TabIndex = 18
        Me._LblInstM_1.Text = "0"
        Me._LblInstM_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LblProgNum_4
        '
        Me._LblProgNum_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me._LblProgNum_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._LblProgNum_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblProgNum_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblProgNum_4.ForeColor = System.Drawing.Color.Black
        Me._LblProgNum_4.Location = New System.Drawing.Point(276, 216)
        Me._LblProgNum_4.Name = "_LblProgNum_4"
        Me._LblProgNum_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblProgNum_4.Size = New System.Drawing.Size(25, 17)
        Me._LblProgNum_4.TabIndex = 15
        Me._LblProgNum_4.Text = "0"
        Me._LblProgNum_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LblProgNum_3
        '
        Me._LblProgNum_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me._LblProgNum_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._LblProgNum_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblProgNum_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblProgNum_3.ForeColor = System.Drawing.Color.Black
        Me._LblProgNum_3.Location = New System.Drawing.Point(276, 196)
        Me._LblProgNum_3.Name = "_LblProgNum_3"
        Me._LblProgNum_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblProgNum_3.Size = New System.Drawing.Size(25, 17)
        Me._LblProgNum_3.TabIndex = 14
        Me._LblProgNum_3.Text = "0"
        Me._LblProgNum_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LblProgNum_2
        '
        Me._LblProgNum_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me._LblProgNum_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._LblProgNum_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblProgNum_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblProgNum_2.ForeColor = System.Drawing.Color.Black
        Me._LblProgNum_2.Location = New System.Drawing.Point(276, 176)
        Me._LblProgNum_2.Name = "_LblProgNum_2"
        Me._LblProgNum_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblProgNum_2.Size = New System.Drawing.Size(25, 17)
        Me._LblProgNum_2.TabIndex = 13
        Me._LblProgNum_2.Text = "0"
        Me._LblProgNum_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LblProgNum_1
        '
        Me._LblProgNum_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me._LblProgNum_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._LblProgNum_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblProgNum_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblProgNum_1.ForeColor = System.Drawing.Color.Black
        Me._LblProgNum_1.Location = New System.Drawing.Point(276, 156)
        Me._LblProgNum_1.Name = "_LblProgNum_1"
        Me._LblProgNum_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblProgNum_1.Size = New System.Drawing.Size(25, 17)
        Me._LblProgNum_1.TabIndex = 12
        Me._LblProgNum_1.Text = "0"
        Me._LblProgNum_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LblProgNum_0
        '
        Me._LblProgNum_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me._LblProgNum_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._LblProgNum_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblProgNum_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblProgNum_0.ForeColor = System.Drawing.Color.Black
        Me._LblProgNum_0.Location = New System.Drawing.Point(276, 136)
        Me._LblProgNum_0.Name = "_LblProgNum_0"
        Me._LblProgNum_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblProgNum_0.Size = New System.Drawing.Size(25, 17)
        Me._LblProgNum_0.TabIndex = 11
        Me._LblProgNum_0.Text = "0"
        Me._LblProgNum_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LblStyle_2
        '
        Me._LblStyle_2.BackColor = System.Drawing.Color.Transparent
        Me._LblStyle_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._LblStyle_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblStyle_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblStyle_2.ForeColor = System.Drawing.Color.White
        Me._LblStyle_2.Location = New System.Drawing.Point(443, 448)
        Me._LblStyle_2.Name = "_LblStyle_2"
        Me._LblStyle_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblStyle_2.Size = New System.Drawing.Size(141, 15)
        Me._LblStyle_2.TabIndex = 54
        Me._LblStyle_2.Text = "Style Name"
        Me._LblStyle_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._LblStyle_2.Visible = False
        '
        '_LblStyle_1
        '
        Me._LblStyle_1.BackColor = System.Drawing.Color.Transparent
        Me._LblStyle_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._LblStyle_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblStyle_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblStyle_1.ForeColor = System.Drawing.Color.White
        Me._LblStyle_1.Location = New System.Drawing.Point(443, 433)
        Me._LblStyle_1.Name = "_LblStyle_1"
        Me._LblStyle_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblStyle_1.Size = New System.Drawing.Size(141, 15)
        Me._LblStyle_1.TabIndex = 53
        Me._LblStyle_1.Text = "Style Name"
        Me._LblStyle_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._LblStyle_1.Visible = False
        '
        '_LblGMCode_2
        '
        Me._LblGMCode_2.BackColor = System.Drawing.Color.Transparent
        Me._LblGMCode_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblGMCode_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblGMCode_2.ForeColor = System.Drawing.Color.Black
        Me._LblGMCode_2.Location = New System.Drawing.Point(376, 116)
        Me._LblGMCode_2.Name = "_LblGMCode_2"
        Me._LblGMCode_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblGMCode_2.Size = New System.Drawing.Size(37, 15)
        Me._LblGMCode_2.TabIndex = 40
        Me._LblGMCode_2.Text = "Mode"
        Me._LblGMCode_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LblGMCode_1
        '
        Me._LblGMCode_1.BackColor = System.Drawing.Color.Transparent
        Me._LblGMCode_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblGMCode_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblGMCode_1.ForeColor = System.Drawing.Color.Black
        Me._LblGMCode_1.Location = New System.Drawing.Point(316, 116)
        Me._LblGMCode_1.Name = "_LblGMCode_1"
        Me._LblGMCode_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblGMCode_1.Size = New System.Drawing.Size(57, 15)
        Me._LblGMCode_1.TabIndex = 39
        Me._LblGMCode_1.Text = "Volume"
        Me._LblGMCode_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LblGMCode_0
        '
        Me._LblGMCode_0.BackColor = System.Drawing.Color.Transparent
        Me._LblGMCode_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblGMCode_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblGMCode_0.ForeColor = System.Drawing.Color.Black
        Me._LblGMCode_0.Location = New System.Drawing.Point(272, 116)
        Me._LblGMCode_0.Name = "_LblGMCode_0"
        Me._LblGMCode_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblGMCode_0.Size = New System.Drawing.Size(41, 15)
        Me._LblGMCode_0.TabIndex = 10
        Me._LblGMCode_0.Text = "Code"
        '
        'LblVersion
        '
        Me.LblVersion.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.LblVersion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblVersion.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblVersion.ForeColor = System.Drawing.Color.White
        Me.LblVersion.Location = New System.Drawing.Point(387, 14)
        Me.LblVersion.Name = "LblVersion"
        Me.LblVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblVersion.Size = New System.Drawing.Size(169, 19)
        Me.LblVersion.TabIndex = 36
        Me.LblVersion.Text = "Ak Midi Composer V436"
        Me.LblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_LblVoice_1
        '
        Me._LblVoice_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me._LblVoice_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._LblVoice_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblVoice_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblVoice_1.ForeColor = System.Drawing.Color.Black
        Me._LblVoice_1.Location = New System.Drawing.Point(420, 164)
        Me._LblVoice_1.Name = "_LblVoice_1"
        Me._LblVoice_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblVoice_1.Size = New System.Drawing.Size(49, 17)
        Me._LblVoice_1.TabIndex = 48
        Me._LblVoice_1.Text = "Echo 2:"
        Me._LblVoice_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LblVoice_0
        '
        Me._LblVoice_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me._LblVoice_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._LblVoice_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblVoice_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblVoice_0.ForeColor = System.Drawing.Color.Black
        Me._LblVoice_0.Location = New System.Drawing.Point(420, 144)
        Me._LblVoice_0.Name = "_LblVoice_0"
        Me._LblVoice_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblVoice_0.Size = New System.Drawing.Size(49, 17)
        Me._LblVoice_0.TabIndex = 47
        Me._LblVoice_0.Text = "Echo 1:"
        Me._LblVoice_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LblLed_5
        '
        Me._LblLed_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._LblLed_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._LblLed_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblLed_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblLed_5.ForeColor = System.Drawing.Color.Black
        Me._LblLed_5.Location = New System.Drawing.Point(567, 355)
        Me._LblLed_5.Name = "_LblLed_5"
        Me._LblLed_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblLed_5.Size = New System.Drawing.Size(17, 5)
        Me._LblLed_5.TabIndex = 28
        Me._LblLed_5.UseMnemonic = False
        '
        '_LblLed_4
        '
        Me._LblLed_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._LblLed_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._LblLed_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblLed_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblLed_4.ForeColor = System.Drawing.Color.Black
        Me._LblLed_4.Location = New System.Drawing.Point(547, 355)
        Me._LblLed_4.Name = "_LblLed_4"
        Me._LblLed_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblLed_4.Size = New System.Drawing.Size(17, 5)
        Me._LblLed_4.TabIndex = 27
        Me._LblLed_4.UseMnemonic = False
        '
        '_LblLed_3
        '
        Me._LblLed_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._LblLed_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._LblLed_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblLed_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblLed_3.ForeColor = System.Drawing.Color.Black
        Me._LblLed_3.Location = New System.Drawing.Point(527, 355)
        Me._LblLed_3.Name = "_LblLed_3"
        Me._LblLed_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblLed_3.Size = New System.Drawing.Size(17, 5)
        Me._LblLed_3.TabIndex = 26
        Me._LblLed_3.UseMnemonic = False
        '
        '_LblLed_2
        '
        Me._LblLed_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._LblLed_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._LblLed_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblLed_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblLed_2.ForeColor = System.Drawing.Color.Black
        Me._LblLed_2.Location = New System.Drawing.Point(507, 355)
        Me._LblLed_2.Name = "_LblLed_2"
        Me._LblLed_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblLed_2.Size = New System.Drawing.Size(17, 5)
        Me._LblLed_2.TabIndex = 25
        Me._LblLed_2.UseMnemonic = False
        '
        '_LblLed_1
        '
        Me._LblLed_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._LblLed_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._LblLed_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblLed_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblLed_1.ForeColor = System.Drawing.Color.Black
        Me._LblLed_1.Location = New System.Drawing.Point(487, 355)
        Me._LblLed_1.Name = "_LblLed_1"
        Me._LblLed_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblLed_1.Size = New System.Drawing.Size(17, 5)
        Me._LblLed_1.TabIndex = 24
        Me._LblLed_1.UseMnemonic = False
        '
        '_LblLed_0
        '
        Me._LblLed_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._LblLed_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._LblLed_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblLed_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblLed_0.ForeColor = System.Drawing.Color.Black
        Me._LblLed_0.Location = New System.Drawing.Point(459, 355)
        Me._LblLed_0.Name = "_LblLed_0"
        Me._LblLed_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblLed_0.Size = New System.Drawing.Size(21, 5)
        Me._LblLed_0.TabIndex = 23
        Me._LblLed_0.UseMnemonic = False
        '
        'LblMel
        '
        Me.LblMel.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.LblMel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblMel.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblMel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMel.ForeColor = System.Drawing.Color.Black
        Me.LblMel.Location = New System.Drawing.Point(96, 160)
        Me.LblMel.Name = "LblMel"
        Me.LblMel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblMel.Size = New System.Drawing.Size(69, 17)
        Me.LblMel.TabIndex = 38
        Me.LblMel.Text = "Melody : "
        Me.LblMel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LblAcc
        '
        Me.LblAcc.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.LblAcc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblAcc.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblAcc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblAcc.ForeColor = System.Drawing.Color.Black
        Me.LblAcc.Location = New System.Drawing.Point(96, 180)
        Me.LblAcc.Name = "LblAcc"
        Me.LblAcc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblAcc.Size = New System.Drawing.Size(69, 17)
        Me.LblAcc.TabIndex = 37
        Me.LblAcc.Text = "Accords : "
        Me.LblAcc.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LblMix
        '
        Me.LblMix.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.LblMix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblMix.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblMix.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMix.ForeColor = System.Drawing.Color.Black
        Me.LblMix.Location = New System.Drawing.Point(168, 180)
        Me.LblMix.Name = "LblMix"
        Me.LblMix.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblMix.Size = New System.Drawing.Size(73, 17)
        Me.LblMix.TabIndex = 9
        Me.LblMix.Text = "Mixing"
        '
        'LblMusicType
        '
        Me.LblMusicType.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.LblMusicType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblMusicType.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblMusicType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMusicType.ForeColor = System.Drawing.Color.Black
        Me.LblMusicType.Location = New System.Drawing.Point(96, 140)
        Me.LblMusicType.Name = "LblMusicType"
        Me.LblMusicType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblMusicType.Size = New System.Drawing.Size(145, 17)
        Me.LblMusicType.TabIndex = 8
        Me.LblMusicType.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblMode
        '
        Me.LblMode.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.LblMode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblMode.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMode.ForeColor = System.Drawing.Color.Black
        Me.LblMode.Location = New System.Drawing.Point(168, 160)
        Me.LblMode.Name = "LblMode"
        Me.LblMode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblMode.Size = New System.Drawing.Size(73, 17)
        Me.LblMode.TabIndex = 7
        Me.LblMode.Text = "Complex"
        '
        '_CanGatOut_1
        '
        Me._CanGatOut_1.AutoSize = False
        Me._CanGatOut_1.Enabled = False
        Me._CanGatOut_1.Location = New System.Drawing.Point(248, 350)
        Me._CanGatOut_1.Name = "_CanGatOut_1"
        Me._CanGatOut_1.Size = New System.Drawing.Size(183, 20)
        Me._CanGatOut_1.TabIndex = 16
        Me._CanGatOut_1.TickStyle = System.Windows.Forms.TickStyle.None
        '
        '_CanGatEcho_0
        '
        Me._CanGatEcho_0.AutoSize = False
        Me._CanGatEcho_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me._CanGatEcho_0.LargeChange = 1
        Me._CanGatEcho_0.Location = New System.Drawing.Point(522, 144)
        Me._CanGatEcho_0.Maximum = 9
        Me._CanGatEcho_0.Name = "_CanGatEcho_0"
        Me._CanGatEcho_0.Size = New System.Drawing.Size(79, 17)
        Me._CanGatEcho_0.TabIndex = 17
        Me._CanGatEcho_0.TickStyle = System.Windows.Forms.TickStyle.None
        Me._CanGatEcho_0.Value = 9
        '
        '_CanGatEcho_1
        '
        Me._CanGatEcho_1.AutoSize = False
        Me._CanGatEcho_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me._CanGatEcho_1.LargeChange = 1
        Me._CanGatEcho_1.Location = New System.Drawing.Point(522, 164)
        Me._CanGatEcho_1.Maximum = 9
        Me._CanGatEcho_1.Name = "_CanGatEcho_1"
        Me._CanGatEcho_1.Size = New System.Drawing.Size(79, 17)
        Me._CanGatEcho_1.TabIndex = 18
        Me._CanGatEcho_1.TickStyle = System.Windows.Forms.TickStyle.None
        Me._CanGatEcho_1.Value = 9
        '
        '_CanGatVol_0
        '
        Me._CanGatVol_0.AutoSize = False
        Me._CanGatVol_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me._CanGatVol_0.LargeChange = 10
        Me._CanGatVol_0.Location = New System.Drawing.Point(304, 136)
        Me._CanGatVol_0.Maximum = 127
        Me._CanGatVol_0.Name = "_CanGatVol_0"
        Me._CanGatVol_0.Size = New System.Drawing.Size(85, 17)
        Me._CanGatVol_0.TabIndex = 10
        Me._CanGatVol_0.TickStyle = System.Windows.Forms.TickStyle.None
        '
        '_CanGatVol_1
        '
        Me._CanGatVol_1.AutoSize = False
        Me._CanGatVol_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me._CanGatVol_1.LargeChange = 10
        Me._CanGatVol_1.Location = New System.Drawing.Point(304, 156)
        Me._CanGatVol_1.Maximum = 127
        Me._CanGatVol_1.Name = "_CanGatVol_1"
        Me._CanGatVol_1.Size = New System.Drawing.Size(85, 17)
        Me._CanGatVol_1.TabIndex = 11
        Me._CanGatVol_1.TickStyle = System.Windows.Forms.TickStyle.None
        '
        '_CanGatVol_2
        '
        Me._CanGatVol_2.AutoSize = False
        Me._CanGatVol_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me._CanGatVol_2.LargeChange = 10
        Me._CanGatVol_2.Location = New System.Drawing.Point(304, 176)
        Me._CanGatVol_2.Maximum = 127
        Me._CanGatVol_2.Name = "_CanGatVol_2"
        Me._CanGatVol_2.Size = New System.Drawing.Size(85, 17)
        Me._CanGatVol_2.TabIndex = 12
        Me._CanGatVol_2.TickStyle = System.Windows.Forms.TickStyle.None
        '
        '_CanGatVol_3
        '
        Me._CanGatVol_3.AutoSize = False
        Me._CanGatVol_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me._CanGatVol_3.LargeChange = 10
        Me._CanGatVol_3.Location = New System.Drawing.Point(304, 196)
        Me._CanGatVol_3.Maximum = 127
        Me._CanGatVol_3.Name = "_CanGatVol_3"
        Me._CanGatVol_3.Size = New System.Drawing.Size(85, 17)
        Me._CanGatVol_3.TabIndex = 13
        Me._CanGatVol_3.TickStyle = System.Windows.Forms.TickStyle.None
        '
        '_CanGatVol_4
        '
        Me._CanGatVol_4.AutoSize = False
        Me._CanGatVol_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me._CanGatVol_4.LargeChange = 10
        Me._CanGatVol_4.Location = New System.Drawing.Point(304, 216)
        Me._CanGatVol_4.Maximum = 127
        Me._CanGatVol_4.Name = "_CanGatVol_4"
        Me._CanGatVol_4.Size = New System.Drawing.Size(85, 17)
        Me._CanGatVol_4.TabIndex = 14
        Me._CanGatVol_4.TickStyle = System.Windows.Forms.TickStyle.None
        '
        '_CanGatVol_5
        '
        Me._CanGatVol_5.AutoSize = False
        Me._CanGatVol_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me._CanGatVol_5.LargeChange = 10
        Me._CanGatVol_5.Location = New System.Drawing.Point(276, 236)
        Me._CanGatVol_5.Maximum = 100
        Me._CanGatVol_5.Minimum = 19
        Me._CanGatVol_5.Name = "_CanGatVol_5"
        Me._CanGatVol_5.Size = New System.Drawing.Size(133, 17)
        Me._CanGatVol_5.TabIndex = 15
        Me._CanGatVol_5.TickStyle = System.Windows.Forms.TickStyle.None
        Me._CanGatVol_5.Value = 80
        '
        '_PictExit_0
        '
        Me._PictExit_0.BackColor = System.Drawing.SystemColors.Window
        Me._PictExit_0.Image = CType(resources.GetObject("_PictExit_0.Image"), System.Drawing.Image)
        Me._PictExit_0.Location = New System.Drawing.Point(588, 15)
        Me._PictExit_0.Name = "_PictExit_0"
        Me._PictExit_0.Size = New System.Drawing.Size(16, 17)
        Me._PictExit_0.TabIndex = 112
        Me._PictExit_0.TabStop = False
        '
        '_PictMini_0
        '
        Me._PictMini_0.BackColor = System.Drawing.SystemColors.Window
        Me._PictMini_0.Image = CType(resources.GetObject("_PictMini_0.Image"), System.Drawing.Image)
        Me._PictMini_0.Location = New System.Drawing.Point(570, 15)
        Me._PictMini_0.Name = "_PictMini_0"
        Me._PictMini_0.Size = New System.Drawing.Size(16, 17)
        Me._PictMini_0.TabIndex = 113
        Me._PictMini_0.TabStop = False
        '
        'BtInPath
        '
        Me.BtInPath.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.BtInPath.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtInPath.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtInPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtInPath.ForeColor = System.Drawing.Color.White
        Me.BtInPath.Location = New System.Drawing.Point(97, 94)
        Me.BtInPath.Name = "BtInPath"
        Me.BtInPath.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtInPath.Size = New System.Drawing.Size(168, 21)
        Me.BtInPath.TabIndex = 114
        Me.BtInPath.TabStop = False
        Me.BtInPath.Text = "Input Path Name :"
        Me.BtInPath.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.BtInPath.UseVisualStyleBackColor = False
        '
        'LblViewStyName
        '
        Me.LblViewStyName.BackColor = System.Drawing.Color.Transparent
        Me.LblViewStyName.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblViewStyName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblViewStyName.ForeColor = System.Drawing.Color.White
        Me.LblViewStyName.Location = New System.Drawing.Point(272, 97)
        Me.LblViewStyName.Name = "LblViewStyName"
        Me.LblViewStyName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblViewStyName.Size = New System.Drawing.Size(141, 15)
        Me.LblViewStyName.TabIndex = 116
        Me.LblViewStyName.Text = "View Style Name"
        Me.LblViewStyName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblTotalMCnt
        '
        Me.LblTotalMCnt.BackColor = System.Drawing.Color.Transparent
        Me.LblTotalMCnt.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblTotalMCnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTotalMCnt.ForeColor = System.Drawing.Color.White
        Me.LblTotalMCnt.Location = New System.Drawing.Point(571, 324)
        Me.LblTotalMCnt.Name = "LblTotalMCnt"
        Me.LblTotalMCnt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblTotalMCnt.Size = New System.Drawing.Size(29, 14)
        Me.LblTotalMCnt.TabIndex = 121
        Me.LblTotalMCnt.Text = "000"
        Me.LblTotalMCnt.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblTotalMeasure
        '
        Me.LblTotalMeasure.BackColor = System.Drawing.Color.Transparent
        Me.LblTotalMeasure.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblTotalMeasure.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTotalMeasure.ForeColor = System.Drawing.Color.White
        Me.LblTotalMeasure.Location = New System.Drawing.Point(478, 324)
        Me.LblTotalMeasure.Name = "LblTotalMeasure"
        Me.LblTotalMeasure.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblTotalMeasure.Size = New System.Drawing.Size(87, 14)
        Me.LblTotalMeasure.TabIndex = 120
        Me.LblTotalMeasure.Text = "Total measures"
        Me.LblTotalMeasure.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LblPlayFrom
        '
        Me.LblPlayFrom.BackColor = System.Drawing.Color.Transparent
        Me.LblPlayFrom.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblPlayFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPlayFrom.ForeColor = System.Drawing.Color.White
        Me.LblPlayFrom.Location = New System.Drawing.Point(440, 324)
        Me.LblPlayFrom.Name = "LblPlayFrom"
        Me.LblPlayFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblPlayFrom.Size = New System.Drawing.Size(33, 14)
        Me.LblPlayFrom.TabIndex = 119
        Me.LblPlayFrom.Text = "000"
        Me.LblPlayFrom.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblInName
        '
        Me.LblInName.AutoEllipsis = True
        Me.LblInName.BackColor = System.Drawing.Color.Transparent
        Me.LblInName.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblInName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInName.ForeColor = System.Drawing.Color.White
        Me.LblInName.Location = New System.Drawing.Point(121, 324)
        Me.LblInName.Name = "LblInName"
        Me.LblInName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblInName.Size = New System.Drawing.Size(315, 14)
        Me.LblInName.TabIndex = 118
        Me.LblInName.Text = "No input selected"
        Me.LblInName.UseMnemonic = False
        '
        'ImgPlSign0
        '
        Me.ImgPlSign0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ImgPlSign0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgPlSign0.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgPlSign0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImgPlSign0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ImgPlSign0.Location = New System.Drawing.Point(96, 328)
        Me.ImgPlSign0.Name = "ImgPlSign0"
        Me.ImgPlSign0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ImgPlSign0.Size = New System.Drawing.Size(17, 5)
        Me.ImgPlSign0.TabIndex = 117
        '
        'MMControl1
        '
        Me.MMControl1.Enabled = True
        Me.MMControl1.Location = New System.Drawing.Point(486, 377)
        Me.MMControl1.Name = "MMControl1"
        Me.MMControl1.OcxState = CType(resources.GetObject("MMControl1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.MMControl1.Size = New System.Drawing.Size(78, 21)
        Me.MMControl1.TabIndex = 3
        Me.MMControl1.Visible = False
        '
        'TimerSys
        '
        '
        'FrmMain
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(112, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(625, 411)
        Me.Controls.Add(Me.LblTotalMCnt)
        Me.Controls.Add(Me.LblTotalMeasure)
        Me.Controls.Add(Me.LblPlayFrom)
        Me.Controls.Add(Me.LblInName)
        Me.Controls.Add(Me.ImgPlSign0)
        Me.Controls.Add(Me.LblViewStyName)
        Me.Controls.Add(Me.BtInPath)
        Me.Controls.Add(Me._LblStyle_0)
        Me.Controls.Add(Me._PictMini_0)
        Me.Controls.Add(Me._PictExit_0)
        Me.Controls.Add(Me._LineMode_4)
        Me.Controls.Add(Me._LineMode_3)
        Me.Controls.Add(Me._LineMode_2)
        Me.Controls.Add(Me._LineMode_1)
        Me.Controls.Add(Me._LineMode_0)
        Me.Controls.Add(Me._CanGatVol_5)
        Me.Controls.Add(Me._CanGatVol_4)
        Me.Controls.Add(Me._CanGatVol_3)
        Me.Controls.Add(Me._CanGatVol_2)
        Me.Controls.Add(Me._CanGatVol_1)
        Me.Controls.Add(Me._CanGatVol_0)
        Me.Controls.Add(Me._CanGatEcho_1)
        Me.Controls.Add(Me._CanGatEcho_0)
        Me.Controls.Add(Me._CanGatOut_1)
        Me.Controls.Add(Me.TxtOutName)
        Me.Controls.Add(Me.TxtInName)
        Me.Controls.Add(Me.CmdSaveAs)
        Me.Controls.Add(Me.CmdSave)
        Me.Controls.Add(Me.OptSty1)
        Me.Controls.Add(Me.OptSty2)
        Me.Controls.Add(Me.OptSty3)
        Me.Controls.Add(Me.OptSty4)
        Me.Controls.Add(Me.OptSty5)
        Me.Controls.Add(Me.CmdOpt3)
        Me.Controls.Add(Me.CmdOpt2)
        Me.Controls.Add(Me.CmdOpt1)
        Me.Controls.Add(Me.CmdStop)
        Me.Controls.Add(Me.CmdPause)
        Me.Controls.Add(Me.CmdPlay)
        Me.Controls.Add(Me.PicMidiUtility)
        Me.Controls.Add(Me.CmdAbout)
        Me.Controls.Add(Me.CmdHelp)
        Me.Controls.Add(Me.CmdMake)
        Me.Controls.Add(Me.CmdChords)
        Me.Controls.Add(Me.CmdStyles)
        Me.Controls.Add(Me.CmdProceed)
        Me.Controls.Add(Me.CmdLoadIn)
        Me.Controls.Add(Me.CmdBrowse)
        Me.Controls.Add(Me.CmdLoadSet)
        Me.Controls.Add(Me.CmdSaveSet)
        Me.Controls.Add(Me.CmdResetI)
        Me.Controls.Add(Me.CmdResetV)
        Me.Controls.Add(Me.CmdResetM)
        Me.Controls.Add(Me.LstSections)
        Me.Controls.Add(Me.CmdTestOut)
        Me.Controls.Add(Me.LstEcho)
        Me.Controls.Add(Me.CmdMessage)
        Me.Controls.Add(Me.LstHa)
        Me.Controls.Add(Me.MMControl1)
        Me.Controls.Add(Me._LblStyLeds_0)
        Me.Controls.Add(Me._LblStyLeds_1)
        Me.Controls.Add(Me._LblStyLeds_2)
        Me.Controls.Add(Me._LblStyLeds_3)
        Me.Controls.Add(Me._LblStyLeds_4)
        Me.Controls.Add(Me.LblSwPoints)
        Me.Controls.Add(Me._LblStyle_4)
        Me.Controls.Add(Me._LblStyle_3)
        Me.Controls.Add(Me._LblInstM_0)
        Me.Controls.Add(Me.LblHa)
        Me.Controls.Add(Me._LblInstM_4)
        Me.Controls.Add(Me._LblInstM_3)
        Me.Controls.Add(Me._LblInstM_2)
        Me.Controls.Add(Me._LblInstM_1)
        Me.Controls.Add(Me._LblProgNum_4)
        Me.Controls.Add(Me._LblProgNum_3)
        Me.Controls.Add(Me._LblProgNum_2)
        Me.Controls.Add(Me._LblProgNum_1)
        Me.Controls.Add(Me._LblProgNum_0)
        Me.Controls.Add(Me._LblStyle_2)
        Me.Controls.Add(Me._LblStyle_1)
        Me.Controls.Add(Me._LblGMCode_2)
        Me.Controls.Add(Me._LblGMCode_1)
        Me.Controls.Add(Me._LblGMCode_0)
        Me.Controls.Add(Me.LblVersion)
        Me.Controls.Add(Me._LblVoice_1)
        Me.Controls.Add(Me._LblVoice_0)
        Me.Controls.Add(Me._LblEcho_0)
        Me.Controls.Add(Me._LblEcho_1)
        Me.Controls.Add(Me._LblBackLevel_1)
        Me.Controls.Add(Me._LblBackLevel_0)
        Me.Controls.Add(Me._LblLed_5)
        Me.Controls.Add(Me._LblLed_4)
        Me.Controls.Add(Me._LblLed_3)
        Me.Controls.Add(Me._LblLed_2)
        Me.Controls.Add(Me._LblLed_1)
        Me.Controls.Add(Me._LblLed_0)
        Me.Controls.Add(Me.LblMel)
        Me.Controls.Add(Me.LblAcc)
        Me.Controls.Add(Me.LblMix)
        Me.Controls.Add(Me.LblMusicType)
        Me.Controls.Add(Me.LblMode)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FrmMain"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Midi Utility X6Light"
        CType(Me.PicMidiUtility, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._CanGatOut_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._CanGatEcho_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._CanGatEcho_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._CanGatVol_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._CanGatVol_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._CanGatVol_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._CanGatVol_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._CanGatVol_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._CanGatVol_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictExit_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictMini_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MMControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
