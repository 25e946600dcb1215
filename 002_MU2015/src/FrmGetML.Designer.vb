<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGetML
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
    Public ToolTip1 As System.Windows.Forms.ToolTip
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public WithEvents CmdKeyDetect As System.Windows.Forms.Button
    Public WithEvents TxtIntro As System.Windows.Forms.TextBox
    Public WithEvents CmdAutoMusic As System.Windows.Forms.Button
    Public WithEvents TxtEnding As System.Windows.Forms.TextBox
    Public WithEvents TxtScaleVol As System.Windows.Forms.TextBox
    Public WithEvents TxtHelp As System.Windows.Forms.TextBox
    Public WithEvents ChkNhan2 As System.Windows.Forms.CheckBox
    Public WithEvents TimerMlMess As System.Windows.Forms.Timer
    Public WithEvents CmdMess As System.Windows.Forms.Button
    Public WithEvents TxtTempo As System.Windows.Forms.TextBox
    Public WithEvents CmbKey As System.Windows.Forms.ComboBox
    Public WithEvents CmbTime As System.Windows.Forms.ComboBox
    Public WithEvents CmdLoadIn As System.Windows.Forms.Button
    Public WithEvents CmdCancel As System.Windows.Forms.Button
    Public WithEvents LblKeyFindInfo As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents LblKey As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents LblParam As System.Windows.Forms.Label
    Public WithEvents Shape5 As System.Windows.Forms.Label
    Public WithEvents Shape6 As System.Windows.Forms.Label
    Public WithEvents Shape7 As System.Windows.Forms.Label
    Public WithEvents Shape4 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents _OptTrk_15 As System.Windows.Forms.RadioButton
    Public WithEvents _OptTrk_14 As System.Windows.Forms.RadioButton
    Public WithEvents _OptTrk_13 As System.Windows.Forms.RadioButton
    Public WithEvents _OptTrk_12 As System.Windows.Forms.RadioButton
    Public WithEvents _OptTrk_11 As System.Windows.Forms.RadioButton
    Public WithEvents _OptTrk_10 As System.Windows.Forms.RadioButton
    Public WithEvents _OptTrk_9 As System.Windows.Forms.RadioButton
    Public WithEvents _OptTrk_8 As System.Windows.Forms.RadioButton
    Public WithEvents _OptTrk_7 As System.Windows.Forms.RadioButton
    Public WithEvents _OptTrk_6 As System.Windows.Forms.RadioButton
    Public WithEvents _OptTrk_5 As System.Windows.Forms.RadioButton
    Public WithEvents _OptTrk_4 As System.Windows.Forms.RadioButton
    Public WithEvents _OptTrk_3 As System.Windows.Forms.RadioButton
    Public WithEvents _OptTrk_2 As System.Windows.Forms.RadioButton
    Public WithEvents _OptTrk_1 As System.Windows.Forms.RadioButton
    Public WithEvents _OptTrk_0 As System.Windows.Forms.RadioButton
    Public WithEvents LblWhich As System.Windows.Forms.Label
    Public WithEvents Shape3 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmGetML))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CmdKeyDetect = New System.Windows.Forms.Button()
        Me.TxtIntro = New System.Windows.Forms.TextBox()
        Me.CmdAutoMusic = New System.Windows.Forms.Button()
        Me.TxtEnding = New System.Windows.Forms.TextBox()
        Me.TxtScaleVol = New System.Windows.Forms.TextBox()
        Me.TxtHelp = New System.Windows.Forms.TextBox()
        Me.ChkNhan2 = New System.Windows.Forms.CheckBox()
        Me.TimerMlMess = New System.Windows.Forms.Timer(Me.components)
        Me.CmdMess = New System.Windows.Forms.Button()
        Me.TxtTempo = New System.Windows.Forms.TextBox()
        Me.CmbKey = New System.Windows.Forms.ComboBox()
        Me.CmbTime = New System.Windows.Forms.ComboBox()
        Me.CmdLoadIn = New System.Windows.Forms.Button()
        Me.CmdCancel = New System.Windows.Forms.Button()
        Me.LblKeyFindInfo = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LblKey = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblParam = New System.Windows.Forms.Label()
        Me.Shape5 = New System.Windows.Forms.Label()
        Me.Shape6 = New System.Windows.Forms.Label()
        Me.Shape7 = New System.Windows.Forms.Label()
        Me.Shape4 = New System.Windows.Forms.Label()
        Me.Shape3 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me._OptTrk_15 = New System.Windows.Forms.RadioButton()
        Me._OptTrk_14 = New System.Windows.Forms.RadioButton()
        Me._OptTrk_13 = New System.Windows.Forms.RadioButton()
        Me._OptTrk_12 = New System.Windows.Forms.RadioButton()
        Me._OptTrk_11 = New System.Windows.Forms.RadioButton()
        Me._OptTrk_10 = New System.Windows.Forms.RadioButton()
        Me._OptTrk_9 = New System.Windows.Forms.RadioButton()
        Me._OptTrk_8 = New System.Windows.Forms.RadioButton()
        Me._OptTrk_7 = New System.Windows.Forms.RadioButton()
        Me._OptTrk_6 = New System.Windows.Forms.RadioButton()
        Me._OptTrk_5 = New System.Windows.Forms.RadioButton()
        Me._OptTrk_4 = New System.Windows.Forms.RadioButton()
        Me._OptTrk_3 = New System.Windows.Forms.RadioButton()
        Me._OptTrk_2 = New System.Windows.Forms.RadioButton()
        Me._OptTrk_1 = New System.Windows.Forms.RadioButton()
        Me._OptTrk_0 = New System.Windows.Forms.RadioButton()
        Me.LblWhich = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CmdKeyDetect
        '
        Me.CmdKeyDetect.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdKeyDetect.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdKeyDetect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdKeyDetect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdKeyDetect.Location = New System.Drawing.Point(252, 92)
        Me.CmdKeyDetect.Name = "CmdKeyDetect"
        Me.CmdKeyDetect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdKeyDetect.Size = New System.Drawing.Size(201, 20)
        Me.CmdKeyDetect.TabIndex = 19
        Me.CmdKeyDetect.TabStop = False
        Me.CmdKeyDetect.Text = "Detect the overall key"
        Me.CmdKeyDetect.UseVisualStyleBackColor = False
        '
        'TxtIntro
        '
        Me.TxtIntro.AcceptsReturn = True
        Me.TxtIntro.BackColor = System.Drawing.Color.White
        Me.TxtIntro.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtIntro.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtIntro.ForeColor = System.Drawing.Color.Black
        Me.TxtIntro.Location = New System.Drawing.Point(308, 144)
        Me.TxtIntro.MaxLength = 2
        Me.TxtIntro.Name = "TxtIntro"
        Me.TxtIntro.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtIntro.Size = New System.Drawing.Size(25, 20)
        Me.TxtIntro.TabIndex = 20
        Me.TxtIntro.Text = "0"
        Me.TxtIntro.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CmdAutoMusic
        '
        Me.CmdAutoMusic.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdAutoMusic.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAutoMusic.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdAutoMusic.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAutoMusic.Location = New System.Drawing.Point(396, 260)
        Me.CmdAutoMusic.Name = "CmdAutoMusic"
        Me.CmdAutoMusic.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAutoMusic.Size = New System.Drawing.Size(69, 37)
        Me.CmdAutoMusic.TabIndex = 25
        Me.CmdAutoMusic.Text = "Generate Music"
        Me.CmdAutoMusic.UseVisualStyleBackColor = False
        '
        'TxtEnding
        '
        Me.TxtEnding.AcceptsReturn = True
        Me.TxtEnding.BackColor = System.Drawing.Color.White
        Me.TxtEnding.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtEnding.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEnding.ForeColor = System.Drawing.Color.Black
        Me.TxtEnding.Location = New System.Drawing.Point(412, 144)
        Me.TxtEnding.MaxLength = 2
        Me.TxtEnding.Name = "TxtEnding"
        Me.TxtEnding.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtEnding.Size = New System.Drawing.Size(25, 20)
        Me.TxtEnding.TabIndex = 21
        Me.TxtEnding.Text = "0"
        Me.TxtEnding.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtScaleVol
        '
        Me.TxtScaleVol.AcceptsReturn = True
        Me.TxtScaleVol.BackColor = System.Drawing.SystemColors.Window
        Me.TxtScaleVol.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtScaleVol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtScaleVol.ForeColor = System.Drawing.Color.Black
        Me.TxtScaleVol.Location = New System.Drawing.Point(328, 184)
        Me.TxtScaleVol.MaxLength = 3
        Me.TxtScaleVol.Name = "TxtScaleVol"
        Me.TxtScaleVol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtScaleVol.Size = New System.Drawing.Size(33, 20)
        Me.TxtScaleVol.TabIndex = 22
        Me.TxtScaleVol.Text = "100"
        Me.TxtScaleVol.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtHelp
        '
        Me.TxtHelp.AcceptsReturn = True
        Me.TxtHelp.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtHelp.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtHelp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtHelp.Location = New System.Drawing.Point(12, 224)
        Me.TxtHelp.MaxLength = 0
        Me.TxtHelp.Multiline = True
        Me.TxtHelp.Name = "TxtHelp"
        Me.TxtHelp.ReadOnly = True
        Me.TxtHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtHelp.Size = New System.Drawing.Size(377, 177)
        Me.TxtHelp.TabIndex = 34
        Me.TxtHelp.TabStop = False
        Me.TxtHelp.Text = resources.GetString("TxtHelp.Text")
        '
        'ChkNhan2
        '
        Me.ChkNhan2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ChkNhan2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkNhan2.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkNhan2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkNhan2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ChkNhan2.Location = New System.Drawing.Point(380, 185)
        Me.ChkNhan2.Name = "ChkNhan2"
        Me.ChkNhan2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkNhan2.Size = New System.Drawing.Size(80, 17)
        Me.ChkNhan2.TabIndex = 23
        Me.ChkNhan2.Text = "x2 Melody :"
        Me.ChkNhan2.UseVisualStyleBackColor = False
        '
        'TimerMlMess
        '
        Me.TimerMlMess.Interval = 10000
        '
        'CmdMess
        '
        Me.CmdMess.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdMess.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdMess.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdMess.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdMess.Location = New System.Drawing.Point(5, 427)
        Me.CmdMess.Name = "CmdMess"
        Me.CmdMess.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdMess.Size = New System.Drawing.Size(69, 27)
        Me.CmdMess.TabIndex = 32
        Me.CmdMess.TabStop = False
        Me.CmdMess.Text = "M"
        Me.CmdMess.UseVisualStyleBackColor = False
        Me.CmdMess.Visible = False
        '
        'TxtTempo
        '
        Me.TxtTempo.AcceptsReturn = True
        Me.TxtTempo.BackColor = System.Drawing.Color.White
        Me.TxtTempo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtTempo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTempo.ForeColor = System.Drawing.Color.Black
        Me.TxtTempo.Location = New System.Drawing.Point(420, 52)
        Me.TxtTempo.MaxLength = 3
        Me.TxtTempo.Name = "TxtTempo"
        Me.TxtTempo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtTempo.Size = New System.Drawing.Size(33, 20)
        Me.TxtTempo.TabIndex = 18
        Me.TxtTempo.Text = "120"
        Me.TxtTempo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CmbKey
        '
        Me.CmbKey.BackColor = System.Drawing.Color.White
        Me.CmbKey.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbKey.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbKey.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbKey.ForeColor = System.Drawing.Color.Black
        Me.CmbKey.Items.AddRange(New Object() {"C  Major", "A  Minor", "G  Major", "E  Minor", "D  Major", "B  Minor", "A  Major", "F# Minor", "E  Major", "C# Minor", "B  Major", "G# Minor", "F# Major", "D# Minor", "C# Major", "A# Minor", "F  Major", "D  Minor", "Bb Major", "G  Minor", "Eb Major", "C  Minor", "Ab Major", "F  Minor", "Db Major", "Bb Minor", "Gb Major", "Eb Minor"})
        Me.CmbKey.Location = New System.Drawing.Point(304, 48)
        Me.CmbKey.Name = "CmbKey"
        Me.CmbKey.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbKey.Size = New System.Drawing.Size(97, 24)
        Me.CmbKey.TabIndex = 17
        '
        'CmbTime
        '
        Me.CmbTime.BackColor = System.Drawing.Color.White
        Me.CmbTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTime.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbTime.ForeColor = System.Drawing.Color.Black
        Me.CmbTime.Items.AddRange(New Object() {"2/4", "3/4", "4/4", "6/8"})
        Me.CmbTime.Location = New System.Drawing.Point(240, 48)
        Me.CmbTime.Name = "CmbTime"
        Me.CmbTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbTime.Size = New System.Drawing.Size(57, 24)
        Me.CmbTime.TabIndex = 16
        '
        'CmdLoadIn
        '
        Me.CmdLoadIn.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdLoadIn.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdLoadIn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdLoadIn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdLoadIn.Location = New System.Drawing.Point(396, 303)
        Me.CmdLoadIn.Name = "CmdLoadIn"
        Me.CmdLoadIn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdLoadIn.Size = New System.Drawing.Size(69, 100)
        Me.CmdLoadIn.TabIndex = 26
        Me.CmdLoadIn.Text = "Load-in Melody"
        Me.CmdLoadIn.UseVisualStyleBackColor = False
        '
        'CmdCancel
        '
        Me.CmdCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdCancel.Location = New System.Drawing.Point(396, 224)
        Me.CmdCancel.Name = "CmdCancel"
        Me.CmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdCancel.Size = New System.Drawing.Size(69, 29)
        Me.CmdCancel.TabIndex = 24
        Me.CmdCancel.Text = "Cancel"
        Me.CmdCancel.UseVisualStyleBackColor = False
        '
        'LblKeyFindInfo
        '
        Me.LblKeyFindInfo.BackColor = System.Drawing.Color.Transparent
        Me.LblKeyFindInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblKeyFindInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblKeyFindInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblKeyFindInfo.Location = New System.Drawing.Point(252, 76)
        Me.LblKeyFindInfo.Name = "LblKeyFindInfo"
        Me.LblKeyFindInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblKeyFindInfo.Size = New System.Drawing.Size(201, 14)
        Me.LblKeyFindInfo.TabIndex = 40
        Me.LblKeyFindInfo.Text = "KeyFindInfo"
        Me.LblKeyFindInfo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(340, 144)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(68, 17)
        Me.Label8.TabIndex = 39
        Me.Label8.Text = "For ending :"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(244, 144)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(61, 17)
        Me.Label7.TabIndex = 38
        Me.Label7.Text = "For intro :"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(364, 188)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(17, 17)
        Me.Label5.TabIndex = 37
        Me.Label5.Text = "%"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(236, 188)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(84, 17)
        Me.Label4.TabIndex = 36
        Me.Label4.Text = "Set Volume to :"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LblKey
        '
        Me.LblKey.BackColor = System.Drawing.Color.Transparent
        Me.LblKey.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblKey.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblKey.ForeColor = System.Drawing.Color.Black
        Me.LblKey.Location = New System.Drawing.Point(380, 32)
        Me.LblKey.Name = "LblKey"
        Me.LblKey.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblKey.Size = New System.Drawing.Size(21, 13)
        Me.LblKey.TabIndex = 35
        Me.LblKey.Text = "0"
        Me.LblKey.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(248, 124)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(209, 17)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "Number of measures to insert :"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(404, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(65, 17)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "Tempo"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(312, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "Overall Key:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(244, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "Time"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblParam
        '
        Me.LblParam.BackColor = System.Drawing.Color.Transparent
        Me.LblParam.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblParam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblParam.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LblParam.Location = New System.Drawing.Point(284, 16)
        Me.LblParam.Name = "LblParam"
        Me.LblParam.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblParam.Size = New System.Drawing.Size(137, 17)
        Me.LblParam.TabIndex = 28
        Me.LblParam.Text = "How to set the music"
        Me.LblParam.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Shape5
        '
        Me.Shape5.BackColor = System.Drawing.Color.Transparent
        Me.Shape5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Shape5.Location = New System.Drawing.Point(4, 216)
        Me.Shape5.Name = "Shape5"
        Me.Shape5.Size = New System.Drawing.Size(469, 193)
        Me.Shape5.TabIndex = 43
        '
        'Shape6
        '
        Me.Shape6.BackColor = System.Drawing.Color.Transparent
        Me.Shape6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Shape6.Location = New System.Drawing.Point(5, 217)
        Me.Shape6.Name = "Shape6"
        Me.Shape6.Size = New System.Drawing.Size(469, 193)
        Me.Shape6.TabIndex = 44
        '
        'Shape7
        '
        Me.Shape7.BackColor = System.Drawing.Color.Transparent
        Me.Shape7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Shape7.Location = New System.Drawing.Point(240, 120)
        Me.Shape7.Name = "Shape7"
        Me.Shape7.Size = New System.Drawing.Size(225, 49)
        Me.Shape7.TabIndex = 45
        '
        'Shape4
        '
        Me.Shape4.BackColor = System.Drawing.Color.Transparent
        Me.Shape4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Shape4.Location = New System.Drawing.Point(233, 9)
        Me.Shape4.Name = "Shape4"
        Me.Shape4.Size = New System.Drawing.Size(241, 201)
        Me.Shape4.TabIndex = 46
        '
        'Shape3
        '
        Me.Shape3.BackColor = System.Drawing.Color.Transparent
        Me.Shape3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Shape3.Location = New System.Drawing.Point(232, 8)
        Me.Shape3.Name = "Shape3"
        Me.Shape3.Size = New System.Drawing.Size(241, 201)
        Me.Shape3.TabIndex = 47
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me._OptTrk_15)
        Me.Panel1.Controls.Add(Me._OptTrk_14)
        Me.Panel1.Controls.Add(Me._OptTrk_13)
        Me.Panel1.Controls.Add(Me._OptTrk_12)
        Me.Panel1.Controls.Add(Me._OptTrk_11)
        Me.Panel1.Controls.Add(Me._OptTrk_10)
        Me.Panel1.Controls.Add(Me._OptTrk_9)
        Me.Panel1.Controls.Add(Me._OptTrk_8)
        Me.Panel1.Controls.Add(Me._OptTrk_7)
        Me.Panel1.Controls.Add(Me._OptTrk_6)
        Me.Panel1.Controls.Add(Me._OptTrk_5)
        Me.Panel1.Controls.Add(Me._OptTrk_4)
        Me.Panel1.Controls.Add(Me._OptTrk_3)
        Me.Panel1.Controls.Add(Me._OptTrk_2)
        Me.Panel1.Controls.Add(Me._OptTrk_1)
        Me.Panel1.Controls.Add(Me._OptTrk_0)
        Me.Panel1.Controls.Add(Me.LblWhich)
        Me.Panel1.Location = New System.Drawing.Point(5, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(221, 202)
        Me.Panel1.TabIndex = 48
        '
        '_OptTrk_15
        '
        Me._OptTrk_15.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._OptTrk_15.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._OptTrk_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptTrk_15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._OptTrk_15.ForeColor = System.Drawing.Color.Black
        Me._OptTrk_15.Location = New System.Drawing.Point(138, 177)
        Me._OptTrk_15.Name = "_OptTrk_15"
        Me._OptTrk_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptTrk_15.Size = New System.Drawing.Size(69, 17)
        Me._OptTrk_15.TabIndex = 43
        Me._OptTrk_15.Text = "Tr/Ch 16"
        Me._OptTrk_15.UseVisualStyleBackColor = False
        '
        '_OptTrk_14
        '
        Me._OptTrk_14.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._OptTrk_14.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._OptTrk_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptTrk_14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._OptTrk_14.ForeColor = System.Drawing.Color.Black
        Me._OptTrk_14.Location = New System.Drawing.Point(138, 157)
        Me._OptTrk_14.Name = "_OptTrk_14"
        Me._OptTrk_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptTrk_14.Size = New System.Drawing.Size(69, 17)
        Me._OptTrk_14.TabIndex = 42
        Me._OptTrk_14.Text = "Tr/Ch 15"
        Me._OptTrk_14.UseVisualStyleBackColor = False
        '
        '_OptTrk_13
        '
        Me._OptTrk_13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._OptTrk_13.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._OptTrk_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptTrk_13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._OptTrk_13.ForeColor = System.Drawing.Color.Black
        Me._OptTrk_13.Location = New System.Drawing.Point(138, 137)
        Me._OptTrk_13.Name = "_OptTrk_13"
        Me._OptTrk_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptTrk_13.Size = New System.Drawing.Size(69, 17)
        Me._OptTrk_13.TabIndex = 41
        Me._OptTrk_13.Text = "Tr/Ch 14"
        Me._OptTrk_13.UseVisualStyleBackColor = False
        '
        '_OptTrk_12
        '
        Me._OptTrk_12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._OptTrk_12.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._OptTrk_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptTrk_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._OptTrk_12.ForeColor = System.Drawing.Color.Black
        Me._OptTrk_12.Location = New System.Drawing.Point(138, 117)
        Me._OptTrk_12.Name = "_OptTrk_12"
        Me._OptTrk_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptTrk_12.Size = New System.Drawing.Size(69, 17)
        Me._OptTrk_12.TabIndex = 40
        Me._OptTrk_12.Text = "Tr/Ch 13"
        Me._OptTrk_12.UseVisualStyleBackColor = False
        '
        '_OptTrk_11
        '
        Me._OptTrk_11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._OptTrk_11.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._OptTrk_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptTrk_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._OptTrk_11.ForeColor = System.Drawing.Color.Black
        Me._OptTrk_11.Location = New System.Drawing.Point(138, 97)
        Me._OptTrk_11.Name = "_OptTrk_11"
        Me._OptTrk_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptTrk_11.Size = New System.Drawing.Size(69, 17)
        Me._OptTrk_11.TabIndex = 39
        Me._OptTrk_11.Text = "Tr/Ch 12"
        Me._OptTrk_11.UseVisualStyleBackColor = False
        '
        '_OptTrk_10
        '
        Me._OptTrk_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._OptTrk_10.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._OptTrk_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptTrk_10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._OptTrk_10.ForeColor = System.Drawing.Color.Black
        Me._OptTrk_10.Location = New System.Drawing.Point(138, 77)
        Me._OptTrk_10.Name = "_OptTrk_10"
        Me._OptTrk_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptTrk_10.Size = New System.Drawing.Size(69, 17)
        Me._OptTrk_10.TabIndex = 38
        Me._OptTrk_10.Text = "Tr/Ch 11"
        Me._OptTrk_10.UseVisualStyleBackColor = False
        '
        '_OptTrk_9
        '
        Me._OptTrk_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._OptTrk_9.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._OptTrk_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptTrk_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._OptTrk_9.ForeColor = System.Drawing.Color.Black
        Me._OptTrk_9.Location = New System.Drawing.Point(138, 57)
        Me._OptTrk_9.Name = "_OptTrk_9"
        Me._OptTrk_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptTrk_9.Size = New System.Drawing.Size(69, 17)
        Me._OptTrk_9.TabIndex = 37
        Me._OptTrk_9.Text = "Tr/Ch 10"
        Me._OptTrk_9.UseVisualStyleBackColor = False
        '
        '_OptTrk_8
        '
        Me._OptTrk_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._OptTrk_8.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._OptTrk_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptTrk_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._OptTrk_8.ForeColor = System.Drawing.Color.Black
        Me._OptTrk_8.Location = New System.Drawing.Point(138, 37)
        Me._OptTrk_8.Name = "_OptTrk_8"
        Me._OptTrk_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptTrk_8.Size = New System.Drawing.Size(69, 17)
        Me._OptTrk_8.TabIndex = 36
        Me._OptTrk_8.Text = "Tr/Ch 09"
        Me._OptTrk_8.UseVisualStyleBackColor = False
        '
        '_OptTrk_7
        '
        Me._OptTrk_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._OptTrk_7.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._OptTrk_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptTrk_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._OptTrk_7.ForeColor = System.Drawing.Color.Black
        Me._OptTrk_7.Location = New System.Drawing.Point(14, 177)
        Me._OptTrk_7.Name = "_OptTrk_7"
        Me._OptTrk_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptTrk_7.Size = New System.Drawing.Size(69, 17)
        Me._OptTrk_7.TabIndex = 35
        Me._OptTrk_7.Text = "Tr/Ch 08"
        Me._OptTrk_7.UseVisualStyleBackColor = False
        '
        '_OptTrk_6
        '
        Me._OptTrk_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._OptTrk_6.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._OptTrk_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptTrk_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._OptTrk_6.ForeColor = System.Drawing.Color.Black
        Me._OptTrk_6.Location = New System.Drawing.Point(14, 157)
        Me._OptTrk_6.Name = "_OptTrk_6"
        Me._OptTrk_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptTrk_6.Size = New System.Drawing.Size(69, 17)
        Me._OptTrk_6.TabIndex = 34
        Me._OptTrk_6.Text = "Tr/Ch 07"
        Me._OptTrk_6.UseVisualStyleBackColor = False
        '
        '_OptTrk_5
        '
        Me._OptTrk_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._OptTrk_5.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._OptTrk_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptTrk_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._OptTrk_5.ForeColor = System.Drawing.Color.Black
        Me._OptTrk_5.Location = New System.Drawing.Point(14, 137)
        Me._OptTrk_5.Name = "_OptTrk_5"
        Me._OptTrk_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptTrk_5.Size = New System.Drawing.Size(69, 17)
        Me._OptTrk_5.TabIndex = 33
        Me._OptTrk_5.Text = "Tr/Ch 06"
        Me._OptTrk_5.UseVisualStyleBackColor = False
        '
        '_OptTrk_4
        '
        Me._OptTrk_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._OptTrk_4.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._OptTrk_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptTrk_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._OptTrk_4.ForeColor = System.Drawing.Color.Black
        Me._OptTrk_4.Location = New System.Drawing.Point(14, 117)
        Me._OptTrk_4.Name = "_OptTrk_4"
        Me._OptTrk_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptTrk_4.Size = New System.Drawing.Size(69, 17)
        Me._OptTrk_4.TabIndex = 32
        Me._OptTrk_4.Text = "Tr/Ch 05"
        Me._OptTrk_4.UseVisualStyleBackColor = False
        '
        '_OptTrk_3
        '
        Me._OptTrk_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._OptTrk_3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._OptTrk_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptTrk_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._OptTrk_3.ForeColor = System.Drawing.Color.Black
        Me._OptTrk_3.Location = New System.Drawing.Point(14, 97)
        Me._OptTrk_3.Name = "_OptTrk_3"
        Me._OptTrk_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptTrk_3.Size = New System.Drawing.Size(69, 17)
        Me._OptTrk_3.TabIndex = 31
        Me._OptTrk_3.Text = "Tr/Ch 04"
        Me._OptTrk_3.UseVisualStyleBackColor = False
        '
        '_OptTrk_2
        '
        Me._OptTrk_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._OptTrk_2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._OptTrk_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptTrk_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._OptTrk_2.ForeColor = System.Drawing.Color.Black
        Me._OptTrk_2.Location = New System.Drawing.Point(14, 77)
        Me._OptTrk_2.Name = "_OptTrk_2"
        Me._OptTrk_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptTrk_2.Size = New System.Drawing.Size(69, 17)
        Me._OptTrk_2.TabIndex = 30
        Me._OptTrk_2.Text = "Tr/Ch 03"
        Me._OptTrk_2.UseVisualStyleBackColor = False
        '
        '_OptTrk_1
        '
        Me._OptTrk_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._OptTrk_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._OptTrk_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptTrk_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._OptTrk_1.ForeColor = System.Drawing.Color.Black
        Me._OptTrk_1.Location = New System.Drawing.Point(14, 57)
        Me._OptTrk_1.Name = "_OptTrk_1"
        Me._OptTrk_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptTrk_1.Size = New System.Drawing.Size(69, 17)
        Me._OptTrk_1.TabIndex = 29
        Me._OptTrk_1.Text = "Tr/Ch 02"
        Me._OptTrk_1.UseVisualStyleBackColor = False
        '
        '_OptTrk_0
        '
        Me._OptTrk_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._OptTrk_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._OptTrk_0.Checked = True
        Me._OptTrk_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptTrk_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._OptTrk_0.ForeColor = System.Drawing.Color.Black
        Me._OptTrk_0.Location = New System.Drawing.Point(14, 37)
        Me._OptTrk_0.Name = "_OptTrk_0"
        Me._OptTrk_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptTrk_0.Size = New System.Drawing.Size(69, 17)
        Me._OptTrk_0.TabIndex = 28
        Me._OptTrk_0.TabStop = True
        Me._OptTrk_0.Text = "Tr/Ch 01"
        Me._OptTrk_0.UseVisualStyleBackColor = False
        '
        'LblWhich
        '
        Me.LblWhich.BackColor = System.Drawing.Color.Transparent
        Me.LblWhich.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblWhich.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblWhich.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LblWhich.Location = New System.Drawing.Point(14, 9)
        Me.LblWhich.Name = "LblWhich"
        Me.LblWhich.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblWhich.Size = New System.Drawing.Size(193, 17)
        Me.LblWhich.TabIndex = 44
        Me.LblWhich.Text = "From which Track / Channel to import"
        Me.LblWhich.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FrmGetML
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(478, 415)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.CmdKeyDetect)
        Me.Controls.Add(Me.TxtIntro)
        Me.Controls.Add(Me.CmdAutoMusic)
        Me.Controls.Add(Me.TxtEnding)
        Me.Controls.Add(Me.TxtScaleVol)
        Me.Controls.Add(Me.TxtHelp)
        Me.Controls.Add(Me.ChkNhan2)
        Me.Controls.Add(Me.CmdMess)
        Me.Controls.Add(Me.TxtTempo)
        Me.Controls.Add(Me.CmbKey)
        Me.Controls.Add(Me.CmbTime)
        Me.Controls.Add(Me.CmdLoadIn)
        Me.Controls.Add(Me.CmdCancel)
        Me.Controls.Add(Me.LblKeyFindInfo)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.LblKey)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LblParam)
        Me.Controls.Add(Me.Shape5)
        Me.Controls.Add(Me.Shape6)
        Me.Controls.Add(Me.Shape7)
        Me.Controls.Add(Me.Shape4)
        Me.Controls.Add(Me.Shape3)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmGetML"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Import melody from..."
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
