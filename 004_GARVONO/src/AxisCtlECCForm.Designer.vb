Partial Class AxisCtlECCForm
    Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AxisCtlECCForm))
        Me._FrameAxis_0 = New System.Windows.Forms.GroupBox
        Me._Frame6_0 = New System.Windows.Forms.GroupBox
        Me._mRRButton_0 = New System.Windows.Forms.Button
        Me._mFFButton_0 = New System.Windows.Forms.Button
        Me._ComboSpeed_0 = New System.Windows.Forms.ComboBox
        Me._ReturnOriginButton_0 = New System.Windows.Forms.Button
        Me._Frame7_0 = New System.Windows.Forms.GroupBox
        Me._Frame5_0 = New System.Windows.Forms.GroupBox
        Me._TextSpeed_0 = New System.Windows.Forms.TextBox
        Me._Frame4_0 = New System.Windows.Forms.GroupBox
        Me._TextPulse_0 = New System.Windows.Forms.TextBox
        Me._pFFButton_0 = New System.Windows.Forms.Button
        Me._pRRButton_0 = New System.Windows.Forms.Button
        Me._StopButton_0 = New System.Windows.Forms.Button
        Me._ZeroButton_0 = New System.Windows.Forms.Button
        Me._ResetButton_0 = New System.Windows.Forms.Button
        Me._Frame3_0 = New System.Windows.Forms.GroupBox
        Me._TextCurrentPos_0 = New System.Windows.Forms.TextBox
        Me._LabelUnit_0 = New System.Windows.Forms.Label
        Me._Frame2_0 = New System.Windows.Forms.GroupBox
        Me._TextAxisName_0 = New System.Windows.Forms.TextBox
        Me._FrameStep_0 = New System.Windows.Forms.GroupBox
        Me._Radio_StepDirP_0 = New System.Windows.Forms.RadioButton
        Me._Radio_StepDirM_0 = New System.Windows.Forms.RadioButton
        Me._CommandStep_0 = New System.Windows.Forms.Button
        Me._TextStep_0 = New System.Windows.Forms.TextBox
        Me._FrameVolt_0 = New System.Windows.Forms.GroupBox
        Me._CommandVolt_0 = New System.Windows.Forms.Button
        Me._TextVolt_0 = New System.Windows.Forms.TextBox
        Me._FrameAxis_1 = New System.Windows.Forms.GroupBox
        Me._Frame6_1 = New System.Windows.Forms.GroupBox
        Me._mRRButton_1 = New System.Windows.Forms.Button
        Me._mFFButton_1 = New System.Windows.Forms.Button
        Me._ComboSpeed_1 = New System.Windows.Forms.ComboBox
        Me._ReturnOriginButton_1 = New System.Windows.Forms.Button
        Me._Frame7_1 = New System.Windows.Forms.GroupBox
        Me._Frame5_1 = New System.Windows.Forms.GroupBox
        Me._TextSpeed_1 = New System.Windows.Forms.TextBox
        Me._Frame4_1 = New System.Windows.Forms.GroupBox
        Me._TextPulse_1 = New System.Windows.Forms.TextBox
        Me._pFFButton_1 = New System.Windows.Forms.Button
        Me._pRRButton_1 = New System.Windows.Forms.Button
        Me._StopButton_1 = New System.Windows.Forms.Button
        Me._ZeroButton_1 = New System.Windows.Forms.Button
        Me._ResetButton_1 = New System.Windows.Forms.Button
        Me._Frame3_1 = New System.Windows.Forms.GroupBox
        Me._TextCurrentPos_1 = New System.Windows.Forms.TextBox
        Me._LabelUnit_1 = New System.Windows.Forms.Label
        Me._Frame2_1 = New System.Windows.Forms.GroupBox
        Me._TextAxisName_1 = New System.Windows.Forms.TextBox
        Me._FrameStep_1 = New System.Windows.Forms.GroupBox
        Me._Radio_StepDirP_1 = New System.Windows.Forms.RadioButton
        Me._Radio_StepDirM_1 = New System.Windows.Forms.RadioButton
        Me._CommandStep_1 = New System.Windows.Forms.Button
        Me._TextStep_1 = New System.Windows.Forms.TextBox
        Me._FrameVolt_1 = New System.Windows.Forms.GroupBox
        Me._CommandVolt_1 = New System.Windows.Forms.Button
        Me._TextVolt_1 = New System.Windows.Forms.TextBox
        Me._FrameAxis_2 = New System.Windows.Forms.GroupBox
        Me._Frame6_2 = New System.Windows.Forms.GroupBox
        Me._mRRButton_2 = New System.Windows.Forms.Button
        Me._mFFButton_2 = New System.Windows.Forms.Button
        Me._ComboSpeed_2 = New System.Windows.Forms.ComboBox
        Me._ReturnOriginButton_2 = New System.Windows.Forms.Button
        Me._Frame7_2 = New System.Windows.Forms.GroupBox
        Me._Frame5_2 = New System.Windows.Forms.GroupBox
        Me._TextSpeed_2 = New System.Windows.Forms.TextBox
        Me._Frame4_2 = New System.Windows.Forms.GroupBox
        Me._TextPulse_2 = New System.Windows.Forms.TextBox
        Me._pFFButton_2 = New System.Windows.Forms.Button
        Me._pRRButton_2 = New System.Windows.Forms.Button
        Me._StopButton_2 = New System.Windows.Forms.Button
        Me._ZeroButton_2 = New System.Windows.Forms.Button
        Me._ResetButton_2 = New System.Windows.Forms.Button
        Me._Frame3_2 = New System.Windows.Forms.GroupBox
        Me._TextCurrentPos_2 = New System.Windows.Forms.TextBox
        Me._LabelUnit_2 = New System.Windows.Forms.Label
        Me._Frame2_2 = New System.Windows.Forms.GroupBox
        Me._TextAxisName_2 = New System.Windows.Forms.TextBox
        Me._FrameStep_2 = New System.Windows.Forms.GroupBox
        Me._Radio_StepDirP_2 = New System.Windows.Forms.RadioButton
        Me._Radio_StepDirM_2 = New System.Windows.Forms.RadioButton
        Me._CommandStep_2 = New System.Windows.Forms.Button
        Me._TextStep_2 = New System.Windows.Forms.TextBox
        Me._FrameVolt_2 = New System.Windows.Forms.GroupBox
        Me._CommandVolt_2 = New System.Windows.Forms.Button
        Me._TextVolt_2 = New System.Windows.Forms.TextBox
        Me.EndButton = New System.Windows.Forms.Button
        Me.LabelErr = New System.Windows.Forms.Label
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.Mnu_Dsp = New System.Windows.Forms.ToolStripMenuItem
        Me.Mnu_Dsp_All = New System.Windows.Forms.ToolStripMenuItem
        Me.Mnu_Dsp_Ax1 = New System.Windows.Forms.ToolStripMenuItem
        Me.Mnu_Dsp_Ax2 = New System.Windows.Forms.ToolStripMenuItem
        Me.Mnu_Dsp_Ax3 = New System.Windows.Forms.ToolStripMenuItem
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me._FrameAxis_0.SuspendLayout()
        Me._Frame6_0.SuspendLayout()
        Me._Frame7_0.SuspendLayout()
        Me._Frame5_0.SuspendLayout()
        Me._Frame4_0.SuspendLayout()
        Me._Frame3_0.SuspendLayout()
        Me._Frame2_0.SuspendLayout()
        Me._FrameStep_0.SuspendLayout()
        Me._FrameVolt_0.SuspendLayout()
        Me._FrameAxis_1.SuspendLayout()
        Me._Frame6_1.SuspendLayout()
        Me._Frame7_1.SuspendLayout()
        Me._Frame5_1.SuspendLayout()
        Me._Frame4_1.SuspendLayout()
        Me._Frame3_1.SuspendLayout()
        Me._Frame2_1.SuspendLayout()
        Me._FrameStep_1.SuspendLayout()
        Me._FrameVolt_1.SuspendLayout()
        Me._FrameAxis_2.SuspendLayout()
        Me._Frame6_2.SuspendLayout()
        Me._Frame7_2.SuspendLayout()
        Me._Frame5_2.SuspendLayout()
        Me._Frame4_2.SuspendLayout()
        Me._Frame3_2.SuspendLayout()
        Me._Frame2_2.SuspendLayout()
        Me._FrameStep_2.SuspendLayout()
        Me._FrameVolt_2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        '_FrameAxis_0
        '
        Me._FrameAxis_0.BackColor = System.Drawing.SystemColors.Control
        Me._FrameAxis_0.Controls.Add(Me._Frame6_0)
        Me._FrameAxis_0.Controls.Add(Me._ReturnOriginButton_0)
        Me._FrameAxis_0.Controls.Add(Me._Frame7_0)
        Me._FrameAxis_0.Controls.Add(Me._StopButton_0)
        Me._FrameAxis_0.Controls.Add(Me._ZeroButton_0)
        Me._FrameAxis_0.Controls.Add(Me._ResetButton_0)
        Me._FrameAxis_0.Controls.Add(Me._Frame3_0)
        Me._FrameAxis_0.Controls.Add(Me._Frame2_0)
        Me._FrameAxis_0.Controls.Add(Me._FrameStep_0)
        Me._FrameAxis_0.Controls.Add(Me._FrameVolt_0)
        Me._FrameAxis_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameAxis_0.Location = New System.Drawing.Point(0, 24)
        Me._FrameAxis_0.Name = "_FrameAxis_0"
        Me._FrameAxis_0.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameAxis_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameAxis_0.Size = New System.Drawing.Size(698, 129)
        Me._FrameAxis_0.TabIndex = 2
        Me._FrameAxis_0.TabStop = False
        '
        '_Frame6_0
        '
        Me._Frame6_0.BackColor = System.Drawing.SystemColors.Control
        Me._Frame6_0.Controls.Add(Me._mRRButton_0)
        Me._Frame6_0.Controls.Add(Me._mFFButton_0)
        Me._Frame6_0.Controls.Add(Me._ComboSpeed_0)
        Me._Frame6_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame6_0.Location = New System.Drawing.Point(513, 9)
        Me._Frame6_0.Name = "_Frame6_0"
        Me._Frame6_0.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame6_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame6_0.Size = New System.Drawing.Size(179, 64)
        Me._Frame6_0.TabIndex = 9
        Me._Frame6_0.TabStop = False
        Me._Frame6_0.Text = "ﾏﾆｭｱﾙ移動"
        '
        '_mRRButton_0
        '
        Me._mRRButton_0.BackColor = System.Drawing.SystemColors.Control
        Me._mRRButton_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._mRRButton_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._mRRButton_0.Image = CType(resources.GetObject("_mRRButton_0.Image"), System.Drawing.Image)
        Me._mRRButton_0.Location = New System.Drawing.Point(140, 22)
        Me._mRRButton_0.Name = "_mRRButton_0"
        Me._mRRButton_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mRRButton_0.Size = New System.Drawing.Size(34, 31)
        Me._mRRButton_0.TabIndex = 19
        Me._mRRButton_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._mRRButton_0.UseVisualStyleBackColor = False
        '
        '_mFFButton_0
        '
        Me._mFFButton_0.BackColor = System.Drawing.SystemColors.Control
        Me._mFFButton_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._mFFButton_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._mFFButton_0.Image = CType(resources.GetObject("_mFFButton_0.Image"), System.Drawing.Image)
        Me._mFFButton_0.Location = New System.Drawing.Point(4, 22)
        Me._mFFButton_0.Name = "_mFFButton_0"
        Me._mFFButton_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mFFButton_0.Size = New System.Drawing.Size(34, 31)
        Me._mFFButton_0.TabIndex = 18
        Me._mFFButton_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._mFFButton_0.UseVisualStyleBackColor = False
        '
        '_ComboSpeed_0
        '
        Me._ComboSpeed_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._ComboSpeed_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._ComboSpeed_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._ComboSpeed_0.ForeColor = System.Drawing.Color.Blue
        Me._ComboSpeed_0.Location = New System.Drawing.Point(42, 28)
        Me._ComboSpeed_0.Name = "_ComboSpeed_0"
        Me._ComboSpeed_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ComboSpeed_0.Size = New System.Drawing.Size(95, 20)
        Me._ComboSpeed_0.TabIndex = 10
        '
        '_ReturnOriginButton_0
        '
        Me._ReturnOriginButton_0.BackColor = System.Drawing.SystemColors.Control
        Me._ReturnOriginButton_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._ReturnOriginButton_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ReturnOriginButton_0.Image = CType(resources.GetObject("_ReturnOriginButton_0.Image"), System.Drawing.Image)
        Me._ReturnOriginButton_0.Location = New System.Drawing.Point(651, 79)
        Me._ReturnOriginButton_0.Name = "_ReturnOriginButton_0"
        Me._ReturnOriginButton_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ReturnOriginButton_0.Size = New System.Drawing.Size(37, 37)
        Me._ReturnOriginButton_0.TabIndex = 25
        Me._ReturnOriginButton_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._ReturnOriginButton_0.UseVisualStyleBackColor = False
        '
        '_Frame7_0
        '
        Me._Frame7_0.BackColor = System.Drawing.SystemColors.Control
        Me._Frame7_0.Controls.Add(Me._Frame5_0)
        Me._Frame7_0.Controls.Add(Me._Frame4_0)
        Me._Frame7_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame7_0.Location = New System.Drawing.Point(210, 9)
        Me._Frame7_0.Name = "_Frame7_0"
        Me._Frame7_0.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame7_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame7_0.Size = New System.Drawing.Size(298, 64)
        Me._Frame7_0.TabIndex = 11
        Me._Frame7_0.TabStop = False
        Me._Frame7_0.Text = "指定量移動"
        '
        '_Frame5_0
        '
        Me._Frame5_0.BackColor = System.Drawing.SystemColors.Control
        Me._Frame5_0.Controls.Add(Me._TextSpeed_0)
        Me._Frame5_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame5_0.Location = New System.Drawing.Point(6, 15)
        Me._Frame5_0.Name = "_Frame5_0"
        Me._Frame5_0.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame5_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame5_0.Size = New System.Drawing.Size(88, 43)
        Me._Frame5_0.TabIndex = 16
        Me._Frame5_0.TabStop = False
        Me._Frame5_0.Text = "速度(Hz)"
        '
        '_TextSpeed_0
        '
        Me._TextSpeed_0.AcceptsReturn = True
        Me._TextSpeed_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._TextSpeed_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextSpeed_0.Enabled = False
        Me._TextSpeed_0.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextSpeed_0.ForeColor = System.Drawing.Color.Black
        Me._TextSpeed_0.Location = New System.Drawing.Point(6, 15)
        Me._TextSpeed_0.MaxLength = 0
        Me._TextSpeed_0.Name = "_TextSpeed_0"
        Me._TextSpeed_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextSpeed_0.Size = New System.Drawing.Size(78, 19)
        Me._TextSpeed_0.TabIndex = 17
        Me._TextSpeed_0.Text = "5000"
        Me._TextSpeed_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_Frame4_0
        '
        Me._Frame4_0.BackColor = System.Drawing.SystemColors.Control
        Me._Frame4_0.Controls.Add(Me._TextPulse_0)
        Me._Frame4_0.Controls.Add(Me._pFFButton_0)
        Me._Frame4_0.Controls.Add(Me._pRRButton_0)
        Me._Frame4_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame4_0.Location = New System.Drawing.Point(99, 9)
        Me._Frame4_0.Name = "_Frame4_0"
        Me._Frame4_0.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame4_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame4_0.Size = New System.Drawing.Size(193, 49)
        Me._Frame4_0.TabIndex = 12
        Me._Frame4_0.TabStop = False
        Me._Frame4_0.Text = "移動量"
        '
        '_TextPulse_0
        '
        Me._TextPulse_0.AcceptsReturn = True
        Me._TextPulse_0.BackColor = System.Drawing.SystemColors.Window
        Me._TextPulse_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextPulse_0.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextPulse_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextPulse_0.Location = New System.Drawing.Point(42, 18)
        Me._TextPulse_0.MaxLength = 0
        Me._TextPulse_0.Name = "_TextPulse_0"
        Me._TextPulse_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextPulse_0.Size = New System.Drawing.Size(109, 19)
        Me._TextPulse_0.TabIndex = 15
        Me._TextPulse_0.Text = "1000"
        Me._TextPulse_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_pFFButton_0
        '
        Me._pFFButton_0.BackColor = System.Drawing.SystemColors.Control
        Me._pFFButton_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._pFFButton_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pFFButton_0.Image = CType(resources.GetObject("_pFFButton_0.Image"), System.Drawing.Image)
        Me._pFFButton_0.Location = New System.Drawing.Point(3, 15)
        Me._pFFButton_0.Name = "_pFFButton_0"
        Me._pFFButton_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._pFFButton_0.Size = New System.Drawing.Size(34, 31)
        Me._pFFButton_0.TabIndex = 14
        Me._pFFButton_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._pFFButton_0.UseVisualStyleBackColor = False
        '
        '_pRRButton_0
        '
        Me._pRRButton_0.BackColor = System.Drawing.SystemColors.Control
        Me._pRRButton_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._pRRButton_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pRRButton_0.Image = CType(resources.GetObject("_pRRButton_0.Image"), System.Drawing.Image)
        Me._pRRButton_0.Location = New System.Drawing.Point(154, 15)
        Me._pRRButton_0.Name = "_pRRButton_0"
        Me._pRRButton_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._pRRButton_0.Size = New System.Drawing.Size(34, 31)
        Me._pRRButton_0.TabIndex = 13
        Me._pRRButton_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._pRRButton_0.UseVisualStyleBackColor = False
        '
        '_StopButton_0
        '
        Me._StopButton_0.BackColor = System.Drawing.SystemColors.Control
        Me._StopButton_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._StopButton_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._StopButton_0.Image = CType(resources.GetObject("_StopButton_0.Image"), System.Drawing.Image)
        Me._StopButton_0.Location = New System.Drawing.Point(606, 79)
        Me._StopButton_0.Name = "_StopButton_0"
        Me._StopButton_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._StopButton_0.Size = New System.Drawing.Size(37, 37)
        Me._StopButton_0.TabIndex = 8
        Me._StopButton_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._StopButton_0.UseVisualStyleBackColor = False
        '
        '_ZeroButton_0
        '
        Me._ZeroButton_0.BackColor = System.Drawing.SystemColors.Control
        Me._ZeroButton_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._ZeroButton_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ZeroButton_0.Image = CType(resources.GetObject("_ZeroButton_0.Image"), System.Drawing.Image)
        Me._ZeroButton_0.Location = New System.Drawing.Point(561, 79)
        Me._ZeroButton_0.Name = "_ZeroButton_0"
        Me._ZeroButton_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ZeroButton_0.Size = New System.Drawing.Size(37, 37)
        Me._ZeroButton_0.TabIndex = 7
        Me._ZeroButton_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._ZeroButton_0.UseVisualStyleBackColor = False
        '
        '_ResetButton_0
        '
        Me._ResetButton_0.BackColor = System.Drawing.SystemColors.Control
        Me._ResetButton_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._ResetButton_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ResetButton_0.Image = CType(resources.GetObject("_ResetButton_0.Image"), System.Drawing.Image)
        Me._ResetButton_0.Location = New System.Drawing.Point(516, 79)
        Me._ResetButton_0.Name = "_ResetButton_0"
        Me._ResetButton_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ResetButton_0.Size = New System.Drawing.Size(37, 37)
        Me._ResetButton_0.TabIndex = 6
        Me._ResetButton_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._ResetButton_0.UseVisualStyleBackColor = False
        '
        '_Frame3_0
        '
        Me._Frame3_0.BackColor = System.Drawing.SystemColors.Control
        Me._Frame3_0.Controls.Add(Me._TextCurrentPos_0)
        Me._Frame3_0.Controls.Add(Me._LabelUnit_0)
        Me._Frame3_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame3_0.Location = New System.Drawing.Point(6, 73)
        Me._Frame3_0.Name = "_Frame3_0"
        Me._Frame3_0.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame3_0.Size = New System.Drawing.Size(199, 51)
        Me._Frame3_0.TabIndex = 4
        Me._Frame3_0.TabStop = False
        Me._Frame3_0.Text = "現在位置"
        '
        '_TextCurrentPos_0
        '
        Me._TextCurrentPos_0.AcceptsReturn = True
        Me._TextCurrentPos_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._TextCurrentPos_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextCurrentPos_0.Enabled = False
        Me._TextCurrentPos_0.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextCurrentPos_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextCurrentPos_0.Location = New System.Drawing.Point(6, 19)
        Me._TextCurrentPos_0.MaxLength = 0
        Me._TextCurrentPos_0.Name = "_TextCurrentPos_0"
        Me._TextCurrentPos_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextCurrentPos_0.Size = New System.Drawing.Size(131, 19)
        Me._TextCurrentPos_0.TabIndex = 5
        Me._TextCurrentPos_0.Text = "0"
        Me._TextCurrentPos_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_LabelUnit_0
        '
        Me._LabelUnit_0.BackColor = System.Drawing.SystemColors.Control
        Me._LabelUnit_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelUnit_0.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._LabelUnit_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelUnit_0.Location = New System.Drawing.Point(143, 22)
        Me._LabelUnit_0.Name = "_LabelUnit_0"
        Me._LabelUnit_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelUnit_0.Size = New System.Drawing.Size(45, 17)
        Me._LabelUnit_0.TabIndex = 22
        Me._LabelUnit_0.Text = "μm"
        '
        '_Frame2_0
        '
        Me._Frame2_0.BackColor = System.Drawing.SystemColors.Control
        Me._Frame2_0.Controls.Add(Me._TextAxisName_0)
        Me._Frame2_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame2_0.Location = New System.Drawing.Point(6, 9)
        Me._Frame2_0.Name = "_Frame2_0"
        Me._Frame2_0.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame2_0.Size = New System.Drawing.Size(199, 51)
        Me._Frame2_0.TabIndex = 2
        Me._Frame2_0.TabStop = False
        Me._Frame2_0.Text = "軸名"
        '
        '_TextAxisName_0
        '
        Me._TextAxisName_0.AcceptsReturn = True
        Me._TextAxisName_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._TextAxisName_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextAxisName_0.Enabled = False
        Me._TextAxisName_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextAxisName_0.Location = New System.Drawing.Point(6, 19)
        Me._TextAxisName_0.MaxLength = 0
        Me._TextAxisName_0.Name = "_TextAxisName_0"
        Me._TextAxisName_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextAxisName_0.Size = New System.Drawing.Size(187, 19)
        Me._TextAxisName_0.TabIndex = 3
        '
        '_FrameStep_0
        '
        Me._FrameStep_0.BackColor = System.Drawing.SystemColors.Control
        Me._FrameStep_0.Controls.Add(Me._Radio_StepDirP_0)
        Me._FrameStep_0.Controls.Add(Me._Radio_StepDirM_0)
        Me._FrameStep_0.Controls.Add(Me._CommandStep_0)
        Me._FrameStep_0.Controls.Add(Me._TextStep_0)
        Me._FrameStep_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameStep_0.Location = New System.Drawing.Point(211, 73)
        Me._FrameStep_0.Name = "_FrameStep_0"
        Me._FrameStep_0.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameStep_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameStep_0.Size = New System.Drawing.Size(167, 51)
        Me._FrameStep_0.TabIndex = 125
        Me._FrameStep_0.TabStop = False
        Me._FrameStep_0.Text = "ｽﾃｯﾌﾟ移動"
        '
        '_Radio_StepDirP_0
        '
        Me._Radio_StepDirP_0.AutoSize = True
        Me._Radio_StepDirP_0.Location = New System.Drawing.Point(53, 20)
        Me._Radio_StepDirP_0.Name = "_Radio_StepDirP_0"
        Me._Radio_StepDirP_0.Size = New System.Drawing.Size(29, 16)
        Me._Radio_StepDirP_0.TabIndex = 129
        Me._Radio_StepDirP_0.TabStop = True
        Me._Radio_StepDirP_0.Text = "+"
        Me._Radio_StepDirP_0.UseVisualStyleBackColor = True
        '
        '_Radio_StepDirM_0
        '
        Me._Radio_StepDirM_0.AutoSize = True
        Me._Radio_StepDirM_0.Location = New System.Drawing.Point(82, 20)
        Me._Radio_StepDirM_0.Name = "_Radio_StepDirM_0"
        Me._Radio_StepDirM_0.Size = New System.Drawing.Size(29, 16)
        Me._Radio_StepDirM_0.TabIndex = 128
        Me._Radio_StepDirM_0.TabStop = True
        Me._Radio_StepDirM_0.Text = "-"
        Me._Radio_StepDirM_0.UseVisualStyleBackColor = True
        '
        '_CommandStep_0
        '
        Me._CommandStep_0.BackColor = System.Drawing.SystemColors.Control
        Me._CommandStep_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandStep_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandStep_0.Image = CType(resources.GetObject("_CommandStep_0.Image"), System.Drawing.Image)
        Me._CommandStep_0.Location = New System.Drawing.Point(117, 15)
        Me._CommandStep_0.Name = "_CommandStep_0"
        Me._CommandStep_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandStep_0.Size = New System.Drawing.Size(39, 25)
        Me._CommandStep_0.TabIndex = 127
        Me._CommandStep_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._CommandStep_0.UseVisualStyleBackColor = False
        '
        '_TextStep_0
        '
        Me._TextStep_0.AcceptsReturn = True
        Me._TextStep_0.BackColor = System.Drawing.SystemColors.Window
        Me._TextStep_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextStep_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextStep_0.Location = New System.Drawing.Point(7, 19)
        Me._TextStep_0.MaxLength = 5
        Me._TextStep_0.Name = "_TextStep_0"
        Me._TextStep_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextStep_0.Size = New System.Drawing.Size(40, 19)
        Me._TextStep_0.TabIndex = 126
        Me._TextStep_0.Text = "10"
        Me._TextStep_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_FrameVolt_0
        '
        Me._FrameVolt_0.BackColor = System.Drawing.SystemColors.Control
        Me._FrameVolt_0.Controls.Add(Me._CommandVolt_0)
        Me._FrameVolt_0.Controls.Add(Me._TextVolt_0)
        Me._FrameVolt_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameVolt_0.Location = New System.Drawing.Point(400, 73)
        Me._FrameVolt_0.Name = "_FrameVolt_0"
        Me._FrameVolt_0.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameVolt_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameVolt_0.Size = New System.Drawing.Size(104, 51)
        Me._FrameVolt_0.TabIndex = 113
        Me._FrameVolt_0.TabStop = False
        Me._FrameVolt_0.Text = "印加電圧(V)"
        '
        '_CommandVolt_0
        '
        Me._CommandVolt_0.BackColor = System.Drawing.SystemColors.Control
        Me._CommandVolt_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandVolt_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandVolt_0.Image = CType(resources.GetObject("_CommandVolt_0.Image"), System.Drawing.Image)
        Me._CommandVolt_0.Location = New System.Drawing.Point(63, 12)
        Me._CommandVolt_0.Name = "_CommandVolt_0"
        Me._CommandVolt_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandVolt_0.Size = New System.Drawing.Size(34, 31)
        Me._CommandVolt_0.TabIndex = 115
        Me._CommandVolt_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._CommandVolt_0.UseVisualStyleBackColor = False
        '
        '_TextVolt_0
        '
        Me._TextVolt_0.AcceptsReturn = True
        Me._TextVolt_0.BackColor = System.Drawing.SystemColors.Window
        Me._TextVolt_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextVolt_0.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextVolt_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextVolt_0.Location = New System.Drawing.Point(8, 19)
        Me._TextVolt_0.MaxLength = 0
        Me._TextVolt_0.Name = "_TextVolt_0"
        Me._TextVolt_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextVolt_0.Size = New System.Drawing.Size(40, 19)
        Me._TextVolt_0.TabIndex = 114
        Me._TextVolt_0.Text = "45"
        Me._TextVolt_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_FrameAxis_1
        '
        Me._FrameAxis_1.BackColor = System.Drawing.SystemColors.Control
        Me._FrameAxis_1.Controls.Add(Me._Frame6_1)
        Me._FrameAxis_1.Controls.Add(Me._ReturnOriginButton_1)
        Me._FrameAxis_1.Controls.Add(Me._Frame7_1)
        Me._FrameAxis_1.Controls.Add(Me._StopButton_1)
        Me._FrameAxis_1.Controls.Add(Me._ZeroButton_1)
        Me._FrameAxis_1.Controls.Add(Me._ResetButton_1)
        Me._FrameAxis_1.Controls.Add(Me._Frame3_1)
        Me._FrameAxis_1.Controls.Add(Me._Frame2_1)
        Me._FrameAxis_1.Controls.Add(Me._FrameStep_1)
        Me._FrameAxis_1.Controls.Add(Me._FrameVolt_1)
        Me._FrameAxis_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameAxis_1.Location = New System.Drawing.Point(0, 154)
        Me._FrameAxis_1.Name = "_FrameAxis_1"
        Me._FrameAxis_1.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameAxis_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameAxis_1.Size = New System.Drawing.Size(698, 129)
        Me._FrameAxis_1.TabIndex = 4
        Me._FrameAxis_1.TabStop = False
        '
        '_Frame6_1
        '
        Me._Frame6_1.BackColor = System.Drawing.SystemColors.Control
        Me._Frame6_1.Controls.Add(Me._mRRButton_1)
        Me._Frame6_1.Controls.Add(Me._mFFButton_1)
        Me._Frame6_1.Controls.Add(Me._ComboSpeed_1)
        Me._Frame6_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame6_1.Location = New System.Drawing.Point(513, 9)
        Me._Frame6_1.Name = "_Frame6_1"
        Me._Frame6_1.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame6_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame6_1.Size = New System.Drawing.Size(179, 64)
        Me._Frame6_1.TabIndex = 9
        Me._Frame6_1.TabStop = False
        Me._Frame6_1.Text = "ﾏﾆｭｱﾙ移動"
        '
        '_mRRButton_1
        '
        Me._mRRButton_1.BackColor = System.Drawing.SystemColors.Control
        Me._mRRButton_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._mRRButton_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._mRRButton_1.Image = CType(resources.GetObject("_mRRButton_1.Image"), System.Drawing.Image)
        Me._mRRButton_1.Location = New System.Drawing.Point(140, 22)
        Me._mRRButton_1.Name = "_mRRButton_1"
        Me._mRRButton_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mRRButton_1.Size = New System.Drawing.Size(34, 31)
        Me._mRRButton_1.TabIndex = 19
        Me._mRRButton_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._mRRButton_1.UseVisualStyleBackColor = False
        '
        '_mFFButton_1
        '
        Me._mFFButton_1.BackColor = System.Drawing.SystemColors.Control
        Me._mFFButton_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._mFFButton_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._mFFButton_1.Image = CType(resources.GetObject("_mFFButton_1.Image"), System.Drawing.Image)
        Me._mFFButton_1.Location = New System.Drawing.Point(4, 22)
        Me._mFFButton_1.Name = "_mFFButton_1"
        Me._mFFButton_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mFFButton_1.Size = New System.Drawing.Size(34, 31)
        Me._mFFButton_1.TabIndex = 18
        Me._mFFButton_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._mFFButton_1.UseVisualStyleBackColor = False
        '
        '_ComboSpeed_1
        '
        Me._ComboSpeed_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._ComboSpeed_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._ComboSpeed_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._ComboSpeed_1.ForeColor = System.Drawing.Color.Blue
        Me._ComboSpeed_1.Location = New System.Drawing.Point(42, 28)
        Me._ComboSpeed_1.Name = "_ComboSpeed_1"
        Me._ComboSpeed_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ComboSpeed_1.Size = New System.Drawing.Size(95, 20)
        Me._ComboSpeed_1.TabIndex = 10
        '
        '_ReturnOriginButton_1
        '
        Me._ReturnOriginButton_1.BackColor = System.Drawing.SystemColors.Control
        Me._ReturnOriginButton_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._ReturnOriginButton_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ReturnOriginButton_1.Image = CType(resources.GetObject("_ReturnOriginButton_1.Image"), System.Drawing.Image)
        Me._ReturnOriginButton_1.Location = New System.Drawing.Point(651, 79)
        Me._ReturnOriginButton_1.Name = "_ReturnOriginButton_1"
        Me._ReturnOriginButton_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ReturnOriginButton_1.Size = New System.Drawing.Size(37, 37)
        Me._ReturnOriginButton_1.TabIndex = 25
        Me._ReturnOriginButton_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._ReturnOriginButton_1.UseVisualStyleBackColor = False
        '
        '_Frame7_1
        '
        Me._Frame7_1.BackColor = System.Drawing.SystemColors.Control
        Me._Frame7_1.Controls.Add(Me._Frame5_1)
        Me._Frame7_1.Controls.Add(Me._Frame4_1)
        Me._Frame7_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame7_1.Location = New System.Drawing.Point(210, 9)
        Me._Frame7_1.Name = "_Frame7_1"
        Me._Frame7_1.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame7_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame7_1.Size = New System.Drawing.Size(298, 64)
        Me._Frame7_1.TabIndex = 11
        Me._Frame7_1.TabStop = False
        Me._Frame7_1.Text = "指定量移動"
        '
        '_Frame5_1
        '
        Me._Frame5_1.BackColor = System.Drawing.SystemColors.Control
        Me._Frame5_1.Controls.Add(Me._TextSpeed_1)
        Me._Frame5_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame5_1.Location = New System.Drawing.Point(6, 15)
        Me._Frame5_1.Name = "_Frame5_1"
        Me._Frame5_1.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame5_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame5_1.Size = New System.Drawing.Size(88, 43)
        Me._Frame5_1.TabIndex = 16
        Me._Frame5_1.TabStop = False
        Me._Frame5_1.Text = "速度(Hz)"
        '
        '_TextSpeed_1
        '
        Me._TextSpeed_1.AcceptsReturn = True
        Me._TextSpeed_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._TextSpeed_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextSpeed_1.Enabled = False
        Me._TextSpeed_1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextSpeed_1.ForeColor = System.Drawing.Color.Black
        Me._TextSpeed_1.Location = New System.Drawing.Point(6, 15)
        Me._TextSpeed_1.MaxLength = 0
        Me._TextSpeed_1.Name = "_TextSpeed_1"
        Me._TextSpeed_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextSpeed_1.Size = New System.Drawing.Size(78, 19)
        Me._TextSpeed_1.TabIndex = 17
        Me._TextSpeed_1.Text = "5000"
        Me._TextSpeed_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_Frame4_1
        '
        Me._Frame4_1.BackColor = System.Drawing.SystemColors.Control
        Me._Frame4_1.Controls.Add(Me._TextPulse_1)
        Me._Frame4_1.Controls.Add(Me._pFFButton_1)
        Me._Frame4_1.Controls.Add(Me._pRRButton_1)
        Me._Frame4_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame4_1.Location = New System.Drawing.Point(99, 9)
        Me._Frame4_1.Name = "_Frame4_1"
        Me._Frame4_1.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame4_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame4_1.Size = New System.Drawing.Size(193, 49)
        Me._Frame4_1.TabIndex = 12
        Me._Frame4_1.TabStop = False
        Me._Frame4_1.Text = "移動量"
        '
        '_TextPulse_1
        '
        Me._TextPulse_1.AcceptsReturn = True
        Me._TextPulse_1.BackColor = System.Drawing.SystemColors.Window
        Me._TextPulse_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextPulse_1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextPulse_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextPulse_1.Location = New System.Drawing.Point(42, 18)
        Me._TextPulse_1.MaxLength = 0
        Me._TextPulse_1.Name = "_TextPulse_1"
        Me._TextPulse_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextPulse_1.Size = New System.Drawing.Size(109, 19)
        Me._TextPulse_1.TabIndex = 15
        Me._TextPulse_1.Text = "1000"
        Me._TextPulse_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_pFFButton_1
        '
        Me._pFFButton_1.BackColor = System.Drawing.SystemColors.Control
        Me._pFFButton_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._pFFButton_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pFFButton_1.Image = CType(resources.GetObject("_pFFButton_1.Image"), System.Drawing.Image)
        Me._pFFButton_1.Location = New System.Drawing.Point(3, 15)
        Me._pFFButton_1.Name = "_pFFButton_1"
        Me._pFFButton_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._pFFButton_1.Size = New System.Drawing.Size(34, 31)
        Me._pFFButton_1.TabIndex = 14
        Me._pFFButton_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._pFFButton_1.UseVisualStyleBackColor = False
        '
        '_pRRButton_1
        '
        Me._pRRButton_1.BackColor = System.Drawing.SystemColors.Control
        Me._pRRButton_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._pRRButton_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pRRButton_1.Image = CType(resources.GetObject("_pRRButton_1.Image"), System.Drawing.Image)
        Me._pRRButton_1.Location = New System.Drawing.Point(154, 15)
        Me._pRRButton_1.Name = "_pRRButton_1"
        Me._pRRButton_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._pRRButton_1.Size = New System.Drawing.Size(34, 31)
        Me._pRRButton_1.TabIndex = 13
        Me._pRRButton_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._pRRButton_1.UseVisualStyleBackColor = False
        '
        '_StopButton_1
        '
        Me._StopButton_1.BackColor = System.Drawing.SystemColors.Control
        Me._StopButton_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._StopButton_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._StopButton_1.Image = CType(resources.GetObject("_StopButton_1.Image"), System.Drawing.Image)
        Me._StopButton_1.Location = New System.Drawing.Point(606, 79)
        Me._StopButton_1.Name = "_StopButton_1"
        Me._StopButton_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._StopButton_1.Size = New System.Drawing.Size(37, 37)
        Me._StopButton_1.TabIndex = 8
        Me._StopButton_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._StopButton_1.UseVisualStyleBackColor = False
        '
        '_ZeroButton_1
        '
        Me._ZeroButton_1.BackColor = System.Drawing.SystemColors.Control
        Me._ZeroButton_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._ZeroButton_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ZeroButton_1.Image = CType(resources.GetObject("_ZeroButton_1.Image"), System.Drawing.Image)
        Me._ZeroButton_1.Location = New System.Drawing.Point(561, 79)
        Me._ZeroButton_1.Name = "_ZeroButton_1"
        Me._ZeroButton_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ZeroButton_1.Size = New System.Drawing.Size(37, 37)
        Me._ZeroButton_1.TabIndex = 7
        Me._ZeroButton_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._ZeroButton_1.UseVisualStyleBackColor = False
        '
        '_ResetButton_1
        '
        Me._ResetButton_1.BackColor = System.Drawing.SystemColors.Control
        Me._ResetButton_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._ResetButton_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ResetButton_1.Image = CType(resources.GetObject("_ResetButton_1.Image"), System.Drawing.Image)
        Me._ResetButton_1.Location = New System.Drawing.Point(516, 79)
        Me._ResetButton_1.Name = "_ResetButton_1"
        Me._ResetButton_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ResetButton_1.Size = New System.Drawing.Size(37, 37)
        Me._ResetButton_1.TabIndex = 6
        Me._ResetButton_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._ResetButton_1.UseVisualStyleBackColor = False
        '
        '_Frame3_1
        '
        Me._Frame3_1.BackColor = System.Drawing.SystemColors.Control
        Me._Frame3_1.Controls.Add(Me._TextCurrentPos_1)
        Me._Frame3_1.Controls.Add(Me._LabelUnit_1)
        Me._Frame3_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame3_1.Location = New System.Drawing.Point(6, 73)
        Me._Frame3_1.Name = "_Frame3_1"
        Me._Frame3_1.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame3_1.Size = New System.Drawing.Size(199, 51)
        Me._Frame3_1.TabIndex = 4
        Me._Frame3_1.TabStop = False
        Me._Frame3_1.Text = "現在位置"
        '
        '_TextCurrentPos_1
        '
        Me._TextCurrentPos_1.AcceptsReturn = True
        Me._TextCurrentPos_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._TextCurrentPos_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextCurrentPos_1.Enabled = False
        Me._TextCurrentPos_1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextCurrentPos_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextCurrentPos_1.Location = New System.Drawing.Point(6, 19)
        Me._TextCurrentPos_1.MaxLength = 0
        Me._TextCurrentPos_1.Name = "_TextCurrentPos_1"
        Me._TextCurrentPos_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextCurrentPos_1.Size = New System.Drawing.Size(131, 19)
        Me._TextCurrentPos_1.TabIndex = 5
        Me._TextCurrentPos_1.Text = "0"
        Me._TextCurrentPos_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_LabelUnit_1
        '
        Me._LabelUnit_1.BackColor = System.Drawing.SystemColors.Control
        Me._LabelUnit_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelUnit_1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._LabelUnit_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelUnit_1.Location = New System.Drawing.Point(143, 22)
        Me._LabelUnit_1.Name = "_LabelUnit_1"
        Me._LabelUnit_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelUnit_1.Size = New System.Drawing.Size(45, 17)
        Me._LabelUnit_1.TabIndex = 22
        Me._LabelUnit_1.Text = "μm"
        '
        '_Frame2_1
        '
        Me._Frame2_1.BackColor = System.Drawing.SystemColors.Control
        Me._Frame2_1.Controls.Add(Me._TextAxisName_1)
        Me._Frame2_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame2_1.Location = New System.Drawing.Point(6, 9)
        Me._Frame2_1.Name = "_Frame2_1"
        Me._Frame2_1.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame2_1.Size = New System.Drawing.Size(199, 51)
        Me._Frame2_1.TabIndex = 2
        Me._Frame2_1.TabStop = False
        Me._Frame2_1.Text = "軸名"
        '
        '_TextAxisName_1
        '
        Me._TextAxisName_1.AcceptsReturn = True
        Me._TextAxisName_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._TextAxisName_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextAxisName_1.Enabled = False
        Me._TextAxisName_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextAxisName_1.Location = New System.Drawing.Point(6, 19)
        Me._TextAxisName_1.MaxLength = 0
        Me._TextAxisName_1.Name = "_TextAxisName_1"
        Me._TextAxisName_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextAxisName_1.Size = New System.Drawing.Size(187, 19)
        Me._TextAxisName_1.TabIndex = 3
        '
        '_FrameStep_1
        '
        Me._FrameStep_1.BackColor = System.Drawing.SystemColors.Control
        Me._FrameStep_1.Controls.Add(Me._Radio_StepDirP_1)
        Me._FrameStep_1.Controls.Add(Me._Radio_StepDirM_1)
        Me._FrameStep_1.Controls.Add(Me._CommandStep_1)
        Me._FrameStep_1.Controls.Add(Me._TextStep_1)
        Me._FrameStep_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameStep_1.Location = New System.Drawing.Point(211, 73)
        Me._FrameStep_1.Name = "_FrameStep_1"
        Me._FrameStep_1.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameStep_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameStep_1.Size = New System.Drawing.Size(167, 51)
        Me._FrameStep_1.TabIndex = 125
        Me._FrameStep_1.TabStop = False
        Me._FrameStep_1.Text = "ｽﾃｯﾌﾟ移動"
        '
        '_Radio_StepDirP_1
        '
        Me._Radio_StepDirP_1.AutoSize = True
        Me._Radio_StepDirP_1.Location = New System.Drawing.Point(53, 20)
        Me._Radio_StepDirP_1.Name = "_Radio_StepDirP_1"
        Me._Radio_StepDirP_1.Size = New System.Drawing.Size(29, 16)
        Me._Radio_StepDirP_1.TabIndex = 131
        Me._Radio_StepDirP_1.TabStop = True
        Me._Radio_StepDirP_1.Text = "+"
        Me._Radio_StepDirP_1.UseVisualStyleBackColor = True
        '
        '_Radio_StepDirM_1
        '
        Me._Radio_StepDirM_1.AutoSize = True
        Me._Radio_StepDirM_1.Location = New System.Drawing.Point(82, 20)
        Me._Radio_StepDirM_1.Name = "_Radio_StepDirM_1"
        Me._Radio_StepDirM_1.Size = New System.Drawing.Size(29, 16)
        Me._Radio_StepDirM_1.TabIndex = 130
        Me._Radio_StepDirM_1.TabStop = True
        Me._Radio_StepDirM_1.Text = "-"
        Me._Radio_StepDirM_1.UseVisualStyleBackColor = True
        '
        '_CommandStep_1
        '
        Me._CommandStep_1.BackColor = System.Drawing.SystemColors.Control
        Me._CommandStep_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandStep_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandStep_1.Image = CType(resources.GetObject("_CommandStep_1.Image"), System.Drawing.Image)
        Me._CommandStep_1.Location = New System.Drawing.Point(117, 15)
        Me._CommandStep_1.Name = "_CommandStep_1"
        Me._CommandStep_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandStep_1.Size = New System.Drawing.Size(39, 25)
        Me._CommandStep_1.TabIndex = 127
        Me._CommandStep_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._CommandStep_1.UseVisualStyleBackColor = False
        '
        '_TextStep_1
        '
        Me._TextStep_1.AcceptsReturn = True
        Me._TextStep_1.BackColor = System.Drawing.SystemColors.Window
        Me._TextStep_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextStep_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextStep_1.Location = New System.Drawing.Point(7, 19)
        Me._TextStep_1.MaxLength = 5
        Me._TextStep_1.Name = "_TextStep_1"
        Me._TextStep_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextStep_1.Size = New System.Drawing.Size(40, 19)
        Me._TextStep_1.TabIndex = 126
        Me._TextStep_1.Text = "10"
        Me._TextStep_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_FrameVolt_1
        '
        Me._FrameVolt_1.BackColor = System.Drawing.SystemColors.Control
        Me._FrameVolt_1.Controls.Add(Me._CommandVolt_1)
        Me._FrameVolt_1.Controls.Add(Me._TextVolt_1)
        Me._FrameVolt_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameVolt_1.Location = New System.Drawing.Point(400, 73)
        Me._FrameVolt_1.Name = "_FrameVolt_1"
        Me._FrameVolt_1.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameVolt_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameVolt_1.Size = New System.Drawing.Size(104, 51)
        Me._FrameVolt_1.TabIndex = 113
        Me._FrameVolt_1.TabStop = False
        Me._FrameVolt_1.Text = "印加電圧(V)"
        '
        '_CommandVolt_1
        '
        Me._CommandVolt_1.BackColor = System.Drawing.SystemColors.Control
        Me._CommandVolt_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandVolt_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandVolt_1.Image = CType(resources.GetObject("_CommandVolt_1.Image"), System.Drawing.Image)
        Me._CommandVolt_1.Location = New System.Drawing.Point(63, 12)
        Me._CommandVolt_1.Name = "_CommandVolt_1"
        Me._CommandVolt_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandVolt_1.Size = New System.Drawing.Size(34, 31)
        Me._CommandVolt_1.TabIndex = 115
        Me._CommandVolt_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._CommandVolt_1.UseVisualStyleBackColor = False
        '
        '_TextVolt_1
        '
        Me._TextVolt_1.AcceptsReturn = True
        Me._TextVolt_1.BackColor = System.Drawing.SystemColors.Window
        Me._TextVolt_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextVolt_1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextVolt_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextVolt_1.Location = New System.Drawing.Point(8, 19)
        Me._TextVolt_1.MaxLength = 0
        Me._TextVolt_1.Name = "_TextVolt_1"
        Me._TextVolt_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextVolt_1.Size = New System.Drawing.Size(40, 19)
        Me._TextVolt_1.TabIndex = 114
        Me._TextVolt_1.Text = "45"
        Me._TextVolt_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_FrameAxis_2
        '
        Me._FrameAxis_2.BackColor = System.Drawing.SystemColors.Control
        Me._FrameAxis_2.Controls.Add(Me._Frame6_2)
        Me._FrameAxis_2.Controls.Add(Me._ReturnOriginButton_2)
        Me._FrameAxis_2.Controls.Add(Me._Frame7_2)
        Me._FrameAxis_2.Controls.Add(Me._StopButton_2)
        Me._FrameAxis_2.Controls.Add(Me._ZeroButton_2)
        Me._FrameAxis_2.Controls.Add(Me._ResetButton_2)
        Me._FrameAxis_2.Controls.Add(Me._Frame3_2)
        Me._FrameAxis_2.Controls.Add(Me._Frame2_2)
        Me._FrameAxis_2.Controls.Add(Me._FrameStep_2)
        Me._FrameAxis_2.Controls.Add(Me._FrameVolt_2)
        Me._FrameAxis_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameAxis_2.Location = New System.Drawing.Point(0, 284)
        Me._FrameAxis_2.Name = "_FrameAxis_2"
        Me._FrameAxis_2.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameAxis_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameAxis_2.Size = New System.Drawing.Size(698, 129)
        Me._FrameAxis_2.TabIndex = 5
        Me._FrameAxis_2.TabStop = False
        '
        '_Frame6_2
        '
        Me._Frame6_2.BackColor = System.Drawing.SystemColors.Control
        Me._Frame6_2.Controls.Add(Me._mRRButton_2)
        Me._Frame6_2.Controls.Add(Me._mFFButton_2)
        Me._Frame6_2.Controls.Add(Me._ComboSpeed_2)
        Me._Frame6_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame6_2.Location = New System.Drawing.Point(513, 9)
        Me._Frame6_2.Name = "_Frame6_2"
        Me._Frame6_2.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame6_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame6_2.Size = New System.Drawing.Size(179, 64)
        Me._Frame6_2.TabIndex = 9
        Me._Frame6_2.TabStop = False
        Me._Frame6_2.Text = "ﾏﾆｭｱﾙ移動"
        '
        '_mRRButton_2
        '
        Me._mRRButton_2.BackColor = System.Drawing.SystemColors.Control
        Me._mRRButton_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._mRRButton_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._mRRButton_2.Image = CType(resources.GetObject("_mRRButton_2.Image"), System.Drawing.Image)
        Me._mRRButton_2.Location = New System.Drawing.Point(140, 22)
        Me._mRRButton_2.Name = "_mRRButton_2"
        Me._mRRButton_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mRRButton_2.Size = New System.Drawing.Size(34, 31)
        Me._mRRButton_2.TabIndex = 19
        Me._mRRButton_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._mRRButton_2.UseVisualStyleBackColor = False
        '
        '_mFFButton_2
        '
        Me._mFFButton_2.BackColor = System.Drawing.SystemColors.Control
        Me._mFFButton_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._mFFButton_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._mFFButton_2.Image = CType(resources.GetObject("_mFFButton_2.Image"), System.Drawing.Image)
        Me._mFFButton_2.Location = New System.Drawing.Point(4, 22)
        Me._mFFButton_2.Name = "_mFFButton_2"
        Me._mFFButton_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mFFButton_2.Size = New System.Drawing.Size(34, 31)
        Me._mFFButton_2.TabIndex = 18
        Me._mFFButton_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._mFFButton_2.UseVisualStyleBackColor = False
        '
        '_ComboSpeed_2
        '
        Me._ComboSpeed_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._ComboSpeed_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._ComboSpeed_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._ComboSpeed_2.ForeColor = System.Drawing.Color.Blue
        Me._ComboSpeed_2.Location = New System.Drawing.Point(42, 28)
        Me._ComboSpeed_2.Name = "_ComboSpeed_2"
        Me._ComboSpeed_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ComboSpeed_2.Size = New System.Drawing.Size(95, 20)
        Me._ComboSpeed_2.TabIndex = 10
        '
        '_ReturnOriginButton_2
        '
        Me._ReturnOriginButton_2.BackColor = System.Drawing.SystemColors.Control
        Me._ReturnOriginButton_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._ReturnOriginButton_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ReturnOriginButton_2.Image = CType(resources.GetObject("_ReturnOriginButton_2.Image"), System.Drawing.Image)
        Me._ReturnOriginButton_2.Location = New System.Drawing.Point(651, 79)
        Me._ReturnOriginButton_2.Name = "_ReturnOriginButton_2"
        Me._ReturnOriginButton_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ReturnOriginButton_2.Size = New System.Drawing.Size(37, 37)
        Me._ReturnOriginButton_2.TabIndex = 25
        Me._ReturnOriginButton_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._ReturnOriginButton_2.UseVisualStyleBackColor = False
        '
        '_Frame7_2
        '
        Me._Frame7_2.BackColor = System.Drawing.SystemColors.Control
        Me._Frame7_2.Controls.Add(Me._Frame5_2)
        Me._Frame7_2.Controls.Add(Me._Frame4_2)
        Me._Frame7_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame7_2.Location = New System.Drawing.Point(210, 9)
        Me._Frame7_2.Name = "_Frame7_2"
        Me._Frame7_2.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame7_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame7_2.Size = New System.Drawing.Size(298, 64)
        Me._Frame7_2.TabIndex = 11
        Me._Frame7_2.TabStop = False
        Me._Frame7_2.Text = "指定量移動"
        '
        '_Frame5_2
        '
        Me._Frame5_2.BackColor = System.Drawing.SystemColors.Control
        Me._Frame5_2.Controls.Add(Me._TextSpeed_2)
        Me._Frame5_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame5_2.Location = New System.Drawing.Point(6, 15)
        Me._Frame5_2.Name = "_Frame5_2"
        Me._Frame5_2.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame5_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame5_2.Size = New System.Drawing.Size(88, 43)
        Me._Frame5_2.TabIndex = 16
        Me._Frame5_2.TabStop = False
        Me._Frame5_2.Text = "速度(Hz)"
        '
        '_TextSpeed_2
        '
        Me._TextSpeed_2.AcceptsReturn = True
        Me._TextSpeed_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._TextSpeed_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextSpeed_2.Enabled = False
        Me._TextSpeed_2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextSpeed_2.ForeColor = System.Drawing.Color.Black
        Me._TextSpeed_2.Location = New System.Drawing.Point(6, 15)
        Me._TextSpeed_2.MaxLength = 0
        Me._TextSpeed_2.Name = "_TextSpeed_2"
        Me._TextSpeed_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextSpeed_2.Size = New System.Drawing.Size(78, 19)
        Me._TextSpeed_2.TabIndex = 17
        Me._TextSpeed_2.Text = "5000"
        Me._TextSpeed_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_Frame4_2
        '
        Me._Frame4_2.BackColor = System.Drawing.SystemColors.Control
        Me._Frame4_2.Controls.Add(Me._TextPulse_2)
        Me._Frame4_2.Controls.Add(Me._pFFButton_2)
        Me._Frame4_2.Controls.Add(Me._pRRButton_2)
        Me._Frame4_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame4_2.Location = New System.Drawing.Point(99, 9)
        Me._Frame4_2.Name = "_Frame4_2"
        Me._Frame4_2.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame4_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame4_2.Size = New System.Drawing.Size(193, 49)
        Me._Frame4_2.TabIndex = 12
        Me._Frame4_2.TabStop = False
        Me._Frame4_2.Text = "移動量"
        '
        '_TextPulse_2
        '
        Me._TextPulse_2.AcceptsReturn = True
        Me._TextPulse_2.BackColor = System.Drawing.SystemColors.Window
        Me._TextPulse_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextPulse_2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextPulse_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextPulse_2.Location = New System.Drawing.Point(42, 18)
        Me._TextPulse_2.MaxLength = 0
        Me._TextPulse_2.Name = "_TextPulse_2"
        Me._TextPulse_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextPulse_2.Size = New System.Drawing.Size(109, 19)
        Me._TextPulse_2.TabIndex = 15
        Me._TextPulse_2.Text = "1000"
        Me._TextPulse_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_pFFButton_2
        '
        Me._pFFButton_2.BackColor = System.Drawing.SystemColors.Control
        Me._pFFButton_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._pFFButton_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pFFButton_2.Image = CType(resources.GetObject("_pFFButton_2.Image"), System.Drawing.Image)
        Me._pFFButton_2.Location = New System.Drawing.Point(3, 15)
        Me._pFFButton_2.Name = "_pFFButton_2"
        Me._pFFButton_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._pFFButton_2.Size = New System.Drawing.Size(34, 31)
        Me._pFFButton_2.TabIndex = 14
        Me._pFFButton_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._pFFButton_2.UseVisualStyleBackColor = False
        '
        '_pRRButton_2
        '
        Me._pRRButton_2.BackColor = System.Drawing.SystemColors.Control
        Me._pRRButton_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._pRRButton_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pRRButton_2.Image = CType(resources.GetObject("_pRRButton_2.Image"), System.Drawing.Image)
        Me._pRRButton_2.Location = New System.Drawing.Point(154, 15)
        Me._pRRButton_2.Name = "_pRRButton_2"
        Me._pRRButton_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._pRRButton_2.Size = New System.Drawing.Size(34, 31)
        Me._pRRButton_2.TabIndex = 13
        Me._pRRButton_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._pRRButton_2.UseVisualStyleBackColor = False
        '
        '_StopButton_2
        '
        Me._StopButton_2.BackColor = System.Drawing.SystemColors.Control
        Me._StopButton_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._StopButton_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._StopButton_2.Image = CType(resources.GetObject("_StopButton_2.Image"), System.Drawing.Image)
        Me._StopButton_2.Location = New System.Drawing.Point(606, 79)
        Me._StopButton_2.Name = "_StopButton_2"
        Me._StopButton_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._StopButton_2.Size = New System.Drawing.Size(37, 37)
        Me._StopButton_2.TabIndex = 8
        Me._StopButton_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._StopButton_2.UseVisualStyleBackColor = False
        '
        '_ZeroButton_2
        '
        Me._ZeroButton_2.BackColor = System.Drawing.SystemColors.Control
        Me._ZeroButton_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._ZeroButton_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ZeroButton_2.Image = CType(resources.GetObject("_ZeroButton_2.Image"), System.Drawing.Image)
        Me._ZeroButton_2.Location = New System.Drawing.Point(561, 79)
        Me._ZeroButton_2.Name = "_ZeroButton_2"
        Me._ZeroButton_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ZeroButton_2.Size = New System.Drawing.Size(37, 37)
        Me._ZeroButton_2.TabIndex = 7
        Me._ZeroButton_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._ZeroButton_2.UseVisualStyleBackColor = False
        '
        '_ResetButton_2
        '
        Me._ResetButton_2.BackColor = System.Drawing.SystemColors.Control
        Me._ResetButton_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._ResetButton_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ResetButton_2.Image = CType(resources.GetObject("_ResetButton_2.Image"), System.Drawing.Image)
        Me._ResetButton_2.Location = New System.Drawing.Point(516, 79)
        Me._ResetButton_2.Name = "_ResetButton_2"
        Me._ResetButton_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ResetButton_2.Size = New System.Drawing.Size(37, 37)
        Me._ResetButton_2.TabIndex = 6
        Me._ResetButton_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._ResetButton_2.UseVisualStyleBackColor = False
        '
        '_Frame3_2
        '
        Me._Frame3_2.BackColor = System.Drawing.SystemColors.Control
        Me._Frame3_2.Controls.Add(Me._TextCurrentPos_2)
        Me._Frame3_2.Controls.Add(Me._LabelUnit_2)
        Me._Frame3_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame3_2.Location = New System.Drawing.Point(6, 73)
        Me._Frame3_2.Name = "_Frame3_2"
        Me._Frame3_2.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame3_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame3_2.Size = New System.Drawing.Size(199, 51)
        Me._Frame3_2.TabIndex = 4
        Me._Frame3_2.TabStop = False
        Me._Frame3_2.Text = "現在位置"
        '
        '_TextCurrentPos_2
        '
        Me._TextCurrentPos_2.AcceptsReturn = True
        Me._TextCurrentPos_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._TextCurrentPos_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextCurrentPos_2.Enabled = False
        Me._TextCurrentPos_2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextCurrentPos_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextCurrentPos_2.Location = New System.Drawing.Point(6, 19)
        Me._TextCurrentPos_2.MaxLength = 0
        Me._TextCurrentPos_2.Name = "_TextCurrentPos_2"
        Me._TextCurrentPos_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextCurrentPos_2.Size = New System.Drawing.Size(131, 19)
        Me._TextCurrentPos_2.TabIndex = 5
        Me._TextCurrentPos_2.Text = "0"
        Me._TextCurrentPos_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_LabelUnit_2
        '
        Me._LabelUnit_2.BackColor = System.Drawing.SystemColors.Control
        Me._LabelUnit_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelUnit_2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._LabelUnit_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelUnit_2.Location = New System.Drawing.Point(143, 22)
        Me._LabelUnit_2.Name = "_LabelUnit_2"
        Me._LabelUnit_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelUnit_2.Size = New System.Drawing.Size(45, 17)
        Me._LabelUnit_2.TabIndex = 22
        Me._LabelUnit_2.Text = "μm"
        '
        '_Frame2_2
        '
        Me._Frame2_2.BackColor = System.Drawing.SystemColors.Control
        Me._Frame2_2.Controls.Add(Me._TextAxisName_2)
        Me._Frame2_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame2_2.Location = New System.Drawing.Point(6, 9)
        Me._Frame2_2.Name = "_Frame2_2"
        Me._Frame2_2.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame2_2.Size = New System.Drawing.Size(199, 51)
        Me._Frame2_2.TabIndex = 2
        Me._Frame2_2.TabStop = False
        Me._Frame2_2.Text = "軸名"
        '
        '_TextAxisName_2
        '
        Me._TextAxisName_2.AcceptsReturn = True
        Me._TextAxisName_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._TextAxisName_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextAxisName_2.Enabled = False
        Me._TextAxisName_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextAxisName_2.Location = New System.Drawing.Point(6, 19)
        Me._TextAxisName_2.MaxLength = 0
        Me._TextAxisName_2.Name = "_TextAxisName_2"
        Me._TextAxisName_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextAxisName_2.Size = New System.Drawing.Size(187, 19)
        Me._TextAxisName_2.TabIndex = 3
        '
        '_FrameStep_2
        '
        Me._FrameStep_2.BackColor = System.Drawing.SystemColors.Control
        Me._FrameStep_2.Controls.Add(Me._Radio_StepDirP_2)
        Me._FrameStep_2.Controls.Add(Me._Radio_StepDirM_2)
        Me._FrameStep_2.Controls.Add(Me._CommandStep_2)
        Me._FrameStep_2.Controls.Add(Me._TextStep_2)
        Me._FrameStep_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameStep_2.Location = New System.Drawing.Point(211, 73)
        Me._FrameStep_2.Name = "_FrameStep_2"
        Me._FrameStep_2.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameStep_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameStep_2.Size = New System.Drawing.Size(167, 51)
        Me._FrameStep_2.TabIndex = 125
        Me._FrameStep_2.TabStop = False
        Me._FrameStep_2.Text = "ｽﾃｯﾌﾟ移動"
        '
        '_Radio_StepDirP_2
        '
        Me._Radio_StepDirP_2.AutoSize = True
        Me._Radio_StepDirP_2.Location = New System.Drawing.Point(53, 20)
        Me._Radio_StepDirP_2.Name = "_Radio_StepDirP_2"
        Me._Radio_StepDirP_2.Size = New System.Drawing.Size(29, 16)
        Me._Radio_StepDirP_2.TabIndex = 131
        Me._Radio_StepDirP_2.TabStop = True
        Me._Radio_StepDirP_2.Text = "+"
        Me._Radio_StepDirP_2.UseVisualStyleBackColor = True
        '
        '_Radio_StepDirM_2
        '
        Me._Radio_StepDirM_2.AutoSize = True
        Me._Radio_StepDirM_2.Location = New System.Drawing.Point(82, 20)
        Me._Radio_StepDirM_2.Name = "_Radio_StepDirM_2"
        Me._Radio_StepDirM_2.Size = New System.Drawing.Size(29, 16)
        Me._Radio_StepDirM_2.TabIndex = 130
        Me._Radio_StepDirM_2.TabStop = True
        Me._Radio_StepDirM_2.Text = "-"
        Me._Radio_StepDirM_2.UseVisualStyleBackColor = True
        '
        '_CommandStep_2
        '
        Me._CommandStep_2.BackColor = System.Drawing.SystemColors.Control
        Me._CommandStep_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandStep_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandStep_2.Image = CType(resources.GetObject("_CommandStep_2.Image"), System.Drawing.Image)
        Me._CommandStep_2.Location = New System.Drawing.Point(117, 15)
        Me._CommandStep_2.Name = "_CommandStep_2"
        Me._CommandStep_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandStep_2.Size = New System.Drawing.Size(39, 25)
        Me._CommandStep_2.TabIndex = 127
        Me._CommandStep_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._CommandStep_2.UseVisualStyleBackColor = False
        '
        '_TextStep_2
        '
        Me._TextStep_2.AcceptsReturn = True
        Me._TextStep_2.BackColor = System.Drawing.SystemColors.Window
        Me._TextStep_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextStep_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextStep_2.Location = New System.Drawing.Point(7, 19)
        Me._TextStep_2.MaxLength = 5
        Me._TextStep_2.Name = "_TextStep_2"
        Me._TextStep_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextStep_2.Size = New System.Drawing.Size(40, 19)
        Me._TextStep_2.TabIndex = 126
        Me._TextStep_2.Text = "10"
        Me._TextStep_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_FrameVolt_2
        '
        Me._FrameVolt_2.BackColor = System.Drawing.SystemColors.Control
        Me._FrameVolt_2.Controls.Add(Me._CommandVolt_2)
        Me._FrameVolt_2.Controls.Add(Me._TextVolt_2)
        Me._FrameVolt_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameVolt_2.Location = New System.Drawing.Point(400, 73)
        Me._FrameVolt_2.Name = "_FrameVolt_2"
        Me._FrameVolt_2.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameVolt_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameVolt_2.Size = New System.Drawing.Size(104, 51)
        Me._FrameVolt_2.TabIndex = 113
        Me._FrameVolt_2.TabStop = False
        Me._FrameVolt_2.Text = "印加電圧(V)"
        '
        '_CommandVolt_2
        '
        Me._CommandVolt_2.BackColor = System.Drawing.SystemColors.Control
        Me._CommandVolt_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandVolt_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandVolt_2.Image = CType(resources.GetObject("_CommandVolt_2.Image"), System.Drawing.Image)
        Me._CommandVolt_2.Location = New System.Drawing.Point(63, 12)
        Me._CommandVolt_2.Name = "_CommandVolt_2"
        Me._CommandVolt_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandVolt_2.Size = New System.Drawing.Size(34, 31)
        Me._CommandVolt_2.TabIndex = 115
        Me._CommandVolt_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._CommandVolt_2.UseVisualStyleBackColor = False
        '
        '_TextVolt_2
        '
        Me._TextVolt_2.AcceptsReturn = True
        Me._TextVolt_2.BackColor = System.Drawing.SystemColors.Window
        Me._TextVolt_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextVolt_2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextVolt_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextVolt_2.Location = New System.Drawing.Point(8, 19)
        Me._TextVolt_2.MaxLength = 0
        Me._TextVolt_2.Name = "_TextVolt_2"
        Me._TextVolt_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextVolt_2.Size = New System.Drawing.Size(40, 19)
        Me._TextVolt_2.TabIndex = 114
        Me._TextVolt_2.Text = "45"
        Me._TextVolt_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'EndButton
        '
        Me.EndButton.BackColor = System.Drawing.SystemColors.Control
        Me.EndButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.EndButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EndButton.Location = New System.Drawing.Point(551, 420)
        Me.EndButton.Name = "EndButton"
        Me.EndButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EndButton.Size = New System.Drawing.Size(91, 37)
        Me.EndButton.TabIndex = 138
        Me.EndButton.Text = "終了"
        Me.EndButton.UseVisualStyleBackColor = False
        '
        'LabelErr
        '
        Me.LabelErr.BackColor = System.Drawing.SystemColors.Control
        Me.LabelErr.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelErr.ForeColor = System.Drawing.Color.Red
        Me.LabelErr.Location = New System.Drawing.Point(127, 420)
        Me.LabelErr.Name = "LabelErr"
        Me.LabelErr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelErr.Size = New System.Drawing.Size(381, 15)
        Me.LabelErr.TabIndex = 139
        Me.LabelErr.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.LabelErr.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mnu_Dsp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(699, 26)
        Me.MenuStrip1.TabIndex = 140
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'Mnu_Dsp
        '
        Me.Mnu_Dsp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mnu_Dsp_All, Me.Mnu_Dsp_Ax1, Me.Mnu_Dsp_Ax2, Me.Mnu_Dsp_Ax3})
        Me.Mnu_Dsp.Name = "Mnu_Dsp"
        Me.Mnu_Dsp.Size = New System.Drawing.Size(44, 22)
        Me.Mnu_Dsp.Text = "表示"
        '
        'Mnu_Dsp_All
        '
        Me.Mnu_Dsp_All.Name = "Mnu_Dsp_All"
        Me.Mnu_Dsp_All.Size = New System.Drawing.Size(136, 22)
        Me.Mnu_Dsp_All.Text = "すべて表示"
        '
        'Mnu_Dsp_Ax1
        '
        Me.Mnu_Dsp_Ax1.Name = "Mnu_Dsp_Ax1"
        Me.Mnu_Dsp_Ax1.Size = New System.Drawing.Size(136, 22)
        Me.Mnu_Dsp_Ax1.Text = "1軸"
        '
        'Mnu_Dsp_Ax2
        '
        Me.Mnu_Dsp_Ax2.Name = "Mnu_Dsp_Ax2"
        Me.Mnu_Dsp_Ax2.Size = New System.Drawing.Size(136, 22)
        Me.Mnu_Dsp_Ax2.Text = "2軸"
        '
        'Mnu_Dsp_Ax3
        '
        Me.Mnu_Dsp_Ax3.Name = "Mnu_Dsp_Ax3"
        Me.Mnu_Dsp_Ax3.Size = New System.Drawing.Size(136, 22)
        Me.Mnu_Dsp_Ax3.Text = "3軸"
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'Timer1
        '
        Me.Timer1.Interval = 200
        '
        'AxisCtlECCForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(699, 464)
        Me.Controls.Add(Me.EndButton)
        Me.Controls.Add(Me.LabelErr)
        Me.Controls.Add(Me._FrameAxis_2)
        Me.Controls.Add(Me._FrameAxis_1)
        Me.Controls.Add(Me._FrameAxis_0)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AxisCtlECCForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AxisCtlECCForm"
        Me._FrameAxis_0.ResumeLayout(False)
        Me._Frame6_0.ResumeLayout(False)
        Me._Frame7_0.ResumeLayout(False)
        Me._Frame5_0.ResumeLayout(False)
        Me._Frame5_0.PerformLayout()
        Me._Frame4_0.ResumeLayout(False)
        Me._Frame4_0.PerformLayout()
        Me._Frame3_0.ResumeLayout(False)
        Me._Frame3_0.PerformLayout()
        Me._Frame2_0.ResumeLayout(False)
        Me._Frame2_0.PerformLayout()
        Me._FrameStep_0.ResumeLayout(False)
        Me._FrameStep_0.PerformLayout()
        Me._FrameVolt_0.ResumeLayout(False)
        Me._FrameVolt_0.PerformLayout()
        Me._FrameAxis_1.ResumeLayout(False)
        Me._Frame6_1.ResumeLayout(False)
        Me._Frame7_1.ResumeLayout(False)
        Me._Frame5_1.ResumeLayout(False)
        Me._Frame5_1.PerformLayout()
        Me._Frame4_1.ResumeLayout(False)
        Me._Frame4_1.PerformLayout()
        Me._Frame3_1.ResumeLayout(False)
        Me._Frame3_1.PerformLayout()
        Me._Frame2_1.ResumeLayout(False)
        Me._Frame2_1.PerformLayout()
        Me._FrameStep_1.ResumeLayout(False)
        Me._FrameStep_1.PerformLayout()
        Me._FrameVolt_1.ResumeLayout(False)
        Me._FrameVolt_1.PerformLayout()
        Me._FrameAxis_2.ResumeLayout(False)
        Me._Frame6_2.ResumeLayout(False)
        Me._Frame7_2.ResumeLayout(False)
        Me._Frame5_2.ResumeLayout(False)
        Me._Frame5_2.PerformLayout()
        Me._Frame4_2.ResumeLayout(False)
        Me._Frame4_2.PerformLayout()
        Me._Frame3_2.ResumeLayout(False)
        Me._Frame3_2.PerformLayout()
        Me._Frame2_2.ResumeLayout(False)
        Me._Frame2_2.PerformLayout()
        Me._FrameStep_2.ResumeLayout(False)
        Me._FrameStep_2.PerformLayout()
        Me._FrameVolt_2.ResumeLayout(False)
        Me._FrameVolt_2.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
