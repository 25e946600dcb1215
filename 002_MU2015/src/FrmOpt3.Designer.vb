Partial Class FrmOpt3
    Inherits System.Windows.Forms.Form

    Public Sub New()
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
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents TxtTips As System.Windows.Forms.TextBox
    Public WithEvents OptMode3 As System.Windows.Forms.RadioButton
    Public WithEvents ChkSustained As System.Windows.Forms.CheckBox
    Public WithEvents OptMode0 As System.Windows.Forms.RadioButton
    Public WithEvents OptMode1 As System.Windows.Forms.RadioButton
    Public WithEvents CmdCancel As System.Windows.Forms.Button
    Public WithEvents CmdOk As System.Windows.Forms.Button
    Public WithEvents OptMode2 As System.Windows.Forms.RadioButton
    Public WithEvents Line3 As System.Windows.Forms.Label
    Public WithEvents Line1 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Shape1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmOpt3))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TxtTips = New System.Windows.Forms.TextBox
        Me.OptMode3 = New System.Windows.Forms.RadioButton
        Me.ChkSustained = New System.Windows.Forms.CheckBox
        Me.OptMode0 = New System.Windows.Forms.RadioButton
        Me.OptMode1 = New System.Windows.Forms.RadioButton
        Me.CmdCancel = New System.Windows.Forms.Button
        Me.CmdOk = New System.Windows.Forms.Button
        Me.OptMode2 = New System.Windows.Forms.RadioButton
        Me.Line3 = New System.Windows.Forms.Label
        Me.Line1 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Shape1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'TxtTips
        '
        Me.TxtTips.AcceptsReturn = True
        Me.TxtTips.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtTips.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtTips.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTips.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtTips.Location = New System.Drawing.Point(12, 108)
        Me.TxtTips.MaxLength = 0
        Me.TxtTips.Multiline = True
        Me.TxtTips.Name = "TxtTips"
        Me.TxtTips.ReadOnly = True
        Me.TxtTips.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtTips.Size = New System.Drawing.Size(373, 92)
        Me.TxtTips.TabIndex = 8
        Me.TxtTips.TabStop = False
        Me.TxtTips.Text = resources.GetString("TxtTips.Text")
        '
        'OptMode3
        '
        Me.OptMode3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OptMode3.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptMode3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptMode3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptMode3.Location = New System.Drawing.Point(28, 76)
        Me.OptMode3.Name = "OptMode3"
        Me.OptMode3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptMode3.Size = New System.Drawing.Size(177, 17)
        Me.OptMode3.TabIndex = 4
        Me.OptMode3.TabStop = True
        Me.OptMode3.Text = "Mode 3 : Soft, sustained tunes"
        Me.OptMode3.UseVisualStyleBackColor = False
        '
        'ChkSustained
        '
        Me.ChkSustained.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ChkSustained.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkSustained.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkSustained.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkSustained.Location = New System.Drawing.Point(196, 12)
        Me.ChkSustained.Name = "ChkSustained"
        Me.ChkSustained.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkSustained.Size = New System.Drawing.Size(77, 17)
        Me.ChkSustained.TabIndex = 1
        Me.ChkSustained.Text = "Sustained"
        Me.ChkSustained.UseVisualStyleBackColor = False
        '
        'OptMode0
        '
        Me.OptMode0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OptMode0.Checked = True
        Me.OptMode0.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptMode0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptMode0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptMode0.Location = New System.Drawing.Point(28, 12)
        Me.OptMode0.Name = "OptMode0"
        Me.OptMode0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptMode0.Size = New System.Drawing.Size(137, 17)
        Me.OptMode0.TabIndex = 0
        Me.OptMode0.TabStop = True
        Me.OptMode0.Text = "Mode 0 : Normal tunes"
        Me.OptMode0.UseVisualStyleBackColor = False
        '
        'OptMode1
        '
        Me.OptMode1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OptMode1.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptMode1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptMode1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptMode1.Location = New System.Drawing.Point(28, 36)
        Me.OptMode1.Name = "OptMode1"
        Me.OptMode1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptMode1.Size = New System.Drawing.Size(137, 17)
        Me.OptMode1.TabIndex = 2
        Me.OptMode1.TabStop = True
        Me.OptMode1.Text = "Mode 1 : Soft tunes"
        Me.OptMode1.UseVisualStyleBackColor = False
        '
        'CmdCancel
        '
        Me.CmdCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdCancel.Location = New System.Drawing.Point(288, 8)
        Me.CmdCancel.Name = "CmdCancel"
        Me.CmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdCancel.Size = New System.Drawing.Size(97, 33)
        Me.CmdCancel.TabIndex = 6
        Me.CmdCancel.Text = "Cancel"
        Me.CmdCancel.UseVisualStyleBackColor = False
        '
        'CmdOk
        '
        Me.CmdOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOk.Location = New System.Drawing.Point(288, 48)
        Me.CmdOk.Name = "CmdOk"
        Me.CmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdOk.Size = New System.Drawing.Size(97, 53)
        Me.CmdOk.TabIndex = 5
        Me.CmdOk.Text = "Ok"
        Me.CmdOk.UseVisualStyleBackColor = False
        '
        'OptMode2
        '
        Me.OptMode2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OptMode2.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptMode2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptMode2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptMode2.Location = New System.Drawing.Point(28, 56)
        Me.OptMode2.Name = "OptMode2"
        Me.OptMode2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptMode2.Size = New System.Drawing.Size(177, 17)
        Me.OptMode2.TabIndex = 3
        Me.OptMode2.TabStop = True
        Me.OptMode2.Text = "Mode 2 : Soft, fantasied tunes"
        Me.OptMode2.UseVisualStyleBackColor = False
        '
        'Line3
        '
        Me.Line3.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line3.Location = New System.Drawing.Point(16, 32)
        Me.Line3.Name = "Line3"
        Me.Line3.Size = New System.Drawing.Size(260, 1)
        Me.Line3.TabIndex = 9
        '
        'Line1
        '
        Me.Line1.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line1.Location = New System.Drawing.Point(8, 204)
        Me.Line1.Name = "Line1"
        Me.Line1.Size = New System.Drawing.Size(380, 1)
        Me.Line1.TabIndex = 11
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(12, 216)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(373, 24)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "When you change this option, you need to re-run: 3.Make Output"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Shape1
        '
        Me.Shape1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Shape1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Shape1.Location = New System.Drawing.Point(12, 8)
        Me.Shape1.Name = "Shape1"
        Me.Shape1.Size = New System.Drawing.Size(269, 93)
        Me.Shape1.TabIndex = 12
        '
        'FrmOpt3
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(397, 247)
        Me.ControlBox = False
        Me.Controls.Add(Me.TxtTips)
        Me.Controls.Add(Me.OptMode3)
        Me.Controls.Add(Me.ChkSustained)
        Me.Controls.Add(Me.OptMode0)
        Me.Controls.Add(Me.OptMode1)
        Me.Controls.Add(Me.CmdCancel)
        Me.Controls.Add(Me.CmdOk)
        Me.Controls.Add(Me.OptMode2)
        Me.Controls.Add(Me.Line3)
        Me.Controls.Add(Me.Line1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Shape1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(168, 163)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmOpt3"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select play mode for instrument"
        Me.ResumeLayout(False)

    End Sub
#Region "Upgrade Support "
    Private Shared m_vb6FormDefInstance As FrmOpt3
    Private Shared m_InitializingDefInstance As Boolean
    Public Shared Property DefInstance() As FrmOpt3
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New FrmOpt3
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal value As FrmOpt3)
            m_vb6FormDefInstance = value
        End Set
    End Property
#End Region
End Class
