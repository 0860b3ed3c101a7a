Partial Class AxisCtlForm
	Inherits System.Windows.Forms.Form

	'メモ: 以下のプロシージャは Windows フォーム デザイナに必要です。
	'Windows フォーム デザイナを使用して変更できます。  
	'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AxisCtlForm))
        Me._LabelUnit_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelUnit_3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._LabelUnit_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelUnit_3.Location = New System.Drawing.Point(108, 18)
        Me._LabelUnit_3.Name = "_LabelUnit_3"
        Me._LabelUnit_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelUnit_3.Size = New System.Drawing.Size(45, 16)
        Me._LabelUnit_3.TabIndex = 98
        Me._LabelUnit_3.Text = "パルス"
        '
        '_ResetButton_3
        '
        Me._ResetButton_3.BackColor = System.Drawing.SystemColors.Control
        Me._ResetButton_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._ResetButton_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ResetButton_3.Image = CType(resources.GetObject("_ResetButton_3.Image"), System.Drawing.Image)
        Me._ResetButton_3.Location = New System.Drawing.Point(168, 60)
        Me._ResetButton_3.Name = "_ResetButton_3"
        Me._ResetButton_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ResetButton_3.Size = New System.Drawing.Size(34, 31)
        Me._ResetButton_3.TabIndex = 95
        Me._ResetButton_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._ResetButton_3.UseVisualStyleBackColor = False
        '
        '_ZeroButton_3
        '
        Me._ZeroButton_3.BackColor = System.Drawing.SystemColors.Control
        Me._ZeroButton_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._ZeroButton_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ZeroButton_3.Image = CType(resources.GetObject("_ZeroButton_3.Image"), System.Drawing.Image)
        Me._ZeroButton_3.Location = New System.Drawing.Point(168, 99)
        Me._ZeroButton_3.Name = "_ZeroButton_3"
        Me._ZeroButton_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ZeroButton_3.Size = New System.Drawing.Size(34, 31)
        Me._ZeroButton_3.TabIndex = 94
        Me._ZeroButton_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._ZeroButton_3.UseVisualStyleBackColor = False
        '
        '_StopButton_3
        '
        Me._StopButton_3.BackColor = System.Drawing.SystemColors.Control
        Me._StopButton_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._StopButton_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._StopButton_3.Image = CType(resources.GetObject("_StopButton_3.Image"), System.Drawing.Image)
        Me._StopButton_3.Location = New System.Drawing.Point(474, 87)
        Me._StopButton_3.Name = "_StopButton_3"
        Me._StopButton_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._StopButton_3.Size = New System.Drawing.Size(37, 37)
        Me._StopButton_3.TabIndex = 93
        Me._StopButton_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._StopButton_3.UseVisualStyleBackColor = False
        '
        '_Frame6_3
        '
        Me._Frame6_3.BackColor = System.Drawing.SystemColors.Control
        Me._Frame6_3.Controls.Add(Me._ComboSpeed_3)
        Me._Frame6_3.Controls.Add(Me._mFFButton_3)
        Me._Frame6_3.Controls.Add(Me._mRRButton_3)
        Me._Frame6_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame6_3.Location = New System.Drawing.Point(210, 75)
        Me._Frame6_3.Name = "_Frame6_3"
        Me._Frame6_3.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame6_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame6_3.Size = New System.Drawing.Size(256, 55)
        Me._Frame6_3.TabIndex = 89
        Me._Frame6_3.TabStop = False
        Me._Frame6_3.Text = "ﾏﾆｭｱﾙ移動"
        '
        '_ComboSpeed_3
        '
        Me._ComboSpeed_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._ComboSpeed_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._ComboSpeed_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._ComboSpeed_3.ForeColor = System.Drawing.Color.Blue
        Me._ComboSpeed_3.Location = New System.Drawing.Point(48, 21)
        Me._ComboSpeed_3.Name = "_ComboSpeed_3"
        Me._ComboSpeed_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ComboSpeed_3.Size = New System.Drawing.Size(160, 20)
        Me._ComboSpeed_3.TabIndex = 92
        '
        '_mFFButton_3
        '
        Me._mFFButton_3.BackColor = System.Drawing.SystemColors.Control
        Me._mFFButton_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._mFFButton_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._mFFButton_3.Image = CType(resources.GetObject("_mFFButton_3.Image"), System.Drawing.Image)
        Me._mFFButton_3.Location = New System.Drawing.Point(6, 15)
        Me._mFFButton_3.Name = "_mFFButton_3"
        Me._mFFButton_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mFFButton_3.Size = New System.Drawing.Size(34, 31)
        Me._mFFButton_3.TabIndex = 91
        Me._mFFButton_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._mFFButton_3.UseVisualStyleBackColor = False
        '
        '_mRRButton_3
        '
        Me._mRRButton_3.BackColor = System.Drawing.SystemColors.Control
        Me._mRRButton_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._mRRButton_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._mRRButton_3.Image = CType(resources.GetObject("_mRRButton_3.Image"), System.Drawing.Image)
        Me._mRRButton_3.Location = New System.Drawing.Point(216, 15)
        Me._mRRButton_3.Name = "_mRRButton_3"
        Me._mRRButton_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mRRButton_3.Size = New System.Drawing.Size(34, 31)
        Me._mRRButton_3.TabIndex = 90
        Me._mRRButton_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._mRRButton_3.UseVisualStyleBackColor = False
        '
        '_Frame7_3
        '
        Me._Frame7_3.BackColor = System.Drawing.SystemColors.Control
        Me._Frame7_3.Controls.Add(Me._Frame4_3)
        Me._Frame7_3.Controls.Add(Me._Frame5_3)
        Me._Frame7_3.Controls.Add(Me._FrameOpenClose_3)
        Me._Frame7_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame7_3.Location = New System.Drawing.Point(210, 9)
        Me._Frame7_3.Name = "_Frame7_3"
        Me._Frame7_3.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame7_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame7_3.Size = New System.Drawing.Size(352, 64)
        Me._Frame7_3.TabIndex = 82
        Me._Frame7_3.TabStop = False
        Me._Frame7_3.Text = "指定量移動"
        '
        '_Frame4_3
        '
        Me._Frame4_3.BackColor = System.Drawing.SystemColors.Control
        Me._Frame4_3.Controls.Add(Me._pRRButton_3)
        Me._Frame4_3.Controls.Add(Me._pFFButton_3)
        Me._Frame4_3.Controls.Add(Me._TextPulse_3)
        Me._Frame4_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame4_3.Location = New System.Drawing.Point(156, 9)
        Me._Frame4_3.Name = "_Frame4_3"
        Me._Frame4_3.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame4_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame4_3.Size = New System.Drawing.Size(190, 49)
        Me._Frame4_3.TabIndex = 85
        Me._Frame4_3.TabStop = False
        Me._Frame4_3.Text = "移動量"
        '
        '_pRRButton_3
        '
        Me._pRRButton_3.BackColor = System.Drawing.SystemColors.Control
        Me._pRRButton_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._pRRButton_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pRRButton_3.Image = CType(resources.GetObject("_pRRButton_3.Image"), System.Drawing.Image)
        Me._pRRButton_3.Location = New System.Drawing.Point(153, 15)
        Me._pRRButton_3.Name = "_pRRButton_3"
        Me._pRRButton_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._pRRButton_3.Size = New System.Drawing.Size(31, 28)
        Me._pRRButton_3.TabIndex = 88
        Me._pRRButton_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._pRRButton_3.UseVisualStyleBackColor = False
        '
        '_pFFButton_3
        '
        Me._pFFButton_3.BackColor = System.Drawing.SystemColors.Control
        Me._pFFButton_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._pFFButton_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pFFButton_3.Image = CType(resources.GetObject("_pFFButton_3.Image"), System.Drawing.Image)
        Me._pFFButton_3.Location = New System.Drawing.Point(6, 15)
        Me._pFFButton_3.Name = "_pFFButton_3"
        Me._pFFButton_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._pFFButton_3.Size = New System.Drawing.Size(31, 28)
        Me._pFFButton_3.TabIndex = 87
        Me._pFFButton_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._pFFButton_3.UseVisualStyleBackColor = False
        '
        '_TextPulse_3
        '
        Me._TextPulse_3.AcceptsReturn = True
        Me._TextPulse_3.BackColor = System.Drawing.SystemColors.Window
        Me._TextPulse_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextPulse_3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextPulse_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextPulse_3.Location = New System.Drawing.Point(39, 18)
        Me._TextPulse_3.MaxLength = 0
        Me._TextPulse_3.Name = "_TextPulse_3"
        Me._TextPulse_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextPulse_3.Size = New System.Drawing.Size(109, 20)
        Me._TextPulse_3.TabIndex = 86
        Me._TextPulse_3.Text = "1000"
        Me._TextPulse_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_Frame5_3
        '
        Me._Frame5_3.BackColor = System.Drawing.SystemColors.Control
        Me._Frame5_3.Controls.Add(Me._TextSpeed_3)
        Me._Frame5_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame5_3.Location = New System.Drawing.Point(6, 15)
        Me._Frame5_3.Name = "_Frame5_3"
        Me._Frame5_3.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame5_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame5_3.Size = New System.Drawing.Size(148, 43)
        Me._Frame5_3.TabIndex = 83
        Me._Frame5_3.TabStop = False
        Me._Frame5_3.Text = "速度"
        '
        '_TextSpeed_3
        '
        Me._TextSpeed_3.AcceptsReturn = True
        Me._TextSpeed_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._TextSpeed_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextSpeed_3.Enabled = False
        Me._TextSpeed_3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextSpeed_3.ForeColor = System.Drawing.Color.Black
        Me._TextSpeed_3.Location = New System.Drawing.Point(6, 15)
        Me._TextSpeed_3.MaxLength = 0
        Me._TextSpeed_3.Name = "_TextSpeed_3"
        Me._TextSpeed_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextSpeed_3.Size = New System.Drawing.Size(136, 20)
        Me._TextSpeed_3.TabIndex = 84
        Me._TextSpeed_3.Text = "-"
        Me._TextSpeed_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_FrameOpenClose_3
        '
        Me._FrameOpenClose_3.BackColor = System.Drawing.SystemColors.Control
        Me._FrameOpenClose_3.Controls.Add(Me._OptionOpen_3)
        Me._FrameOpenClose_3.Controls.Add(Me._OptionClose_3)
        Me._FrameOpenClose_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameOpenClose_3.Location = New System.Drawing.Point(6, 15)
        Me._FrameOpenClose_3.Name = "_FrameOpenClose_3"
        Me._FrameOpenClose_3.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameOpenClose_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameOpenClose_3.Size = New System.Drawing.Size(148, 43)
        Me._FrameOpenClose_3.TabIndex = 110
        Me._FrameOpenClose_3.TabStop = False
        Me._FrameOpenClose_3.Text = "FULLCL"
        '
        '_OptionOpen_3
        '
        Me._OptionOpen_3.BackColor = System.Drawing.SystemColors.Control
        Me._OptionOpen_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionOpen_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionOpen_3.Location = New System.Drawing.Point(9, 18)
        Me._OptionOpen_3.Name = "_OptionOpen_3"
        Me._OptionOpen_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionOpen_3.Size = New System.Drawing.Size(61, 14)
        Me._OptionOpen_3.TabIndex = 112
        Me._OptionOpen_3.TabStop = True
        Me._OptionOpen_3.Text = "TRACK"
        Me._OptionOpen_3.UseVisualStyleBackColor = False
        '
        '_OptionClose_3
        '
        Me._OptionClose_3.BackColor = System.Drawing.SystemColors.Control
        Me._OptionClose_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionClose_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionClose_3.Location = New System.Drawing.Point(75, 18)
        Me._OptionClose_3.Name = "_OptionClose_3"
        Me._OptionClose_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionClose_3.Size = New System.Drawing.Size(64, 14)
        Me._OptionClose_3.TabIndex = 111
        Me._OptionClose_3.TabStop = True
        Me._OptionClose_3.Text = "LOCK"
        Me._OptionClose_3.UseVisualStyleBackColor = False
        '
        '_Frame8_3
        '
        Me._Frame8_3.BackColor = System.Drawing.SystemColors.Control
        Me._Frame8_3.Controls.Add(Me._JOGpOption_3)
        Me._Frame8_3.Controls.Add(Me._JOGButton_3)
        Me._Frame8_3.Controls.Add(Me._JOGnOption_3)
        Me._Frame8_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame8_3.Location = New System.Drawing.Point(6, 93)
        Me._Frame8_3.Name = "_Frame8_3"
        Me._Frame8_3.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame8_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame8_3.Size = New System.Drawing.Size(154, 37)
        Me._Frame8_3.TabIndex = 78
        Me._Frame8_3.TabStop = False
        Me._Frame8_3.Text = "JOG"
        '
        '_JOGpOption_3
        '
        Me._JOGpOption_3.BackColor = System.Drawing.SystemColors.Control
        Me._JOGpOption_3.Checked = True
        Me._JOGpOption_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._JOGpOption_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._JOGpOption_3.Location = New System.Drawing.Point(33, 15)
        Me._JOGpOption_3.Name = "_JOGpOption_3"
        Me._JOGpOption_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._JOGpOption_3.Size = New System.Drawing.Size(28, 16)
        Me._JOGpOption_3.TabIndex = 81
        Me._JOGpOption_3.TabStop = True
        Me._JOGpOption_3.Text = "+"
        Me._JOGpOption_3.UseVisualStyleBackColor = False
        '
        '_JOGButton_3
        '
        Me._JOGButton_3.BackColor = System.Drawing.SystemColors.Control
        Me._JOGButton_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._JOGButton_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._JOGButton_3.Image = CType(resources.GetObject("_JOGButton_3.Image"), System.Drawing.Image)
        Me._JOGButton_3.Location = New System.Drawing.Point(117, 12)
        Me._JOGButton_3.Name = "_JOGButton_3"
        Me._JOGButton_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._JOGButton_3.Size = New System.Drawing.Size(22, 22)
        Me._JOGButton_3.TabIndex = 80
        Me._JOGButton_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._JOGButton_3.UseVisualStyleBackColor = False
        '
        '_JOGnOption_3
        '
        Me._JOGnOption_3.BackColor = System.Drawing.SystemColors.Control
        Me._JOGnOption_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._JOGnOption_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._JOGnOption_3.Location = New System.Drawing.Point(75, 15)
        Me._JOGnOption_3.Name = "_JOGnOption_3"
        Me._JOGnOption_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._JOGnOption_3.Size = New System.Drawing.Size(28, 16)
        Me._JOGnOption_3.TabIndex = 79
        Me._JOGnOption_3.TabStop = True
        Me._JOGnOption_3.Text = "-"
        Me._JOGnOption_3.UseVisualStyleBackColor = False
        '
        '_ReturnOriginButton_3
        '
        Me._ReturnOriginButton_3.BackColor = System.Drawing.SystemColors.Control
        Me._ReturnOriginButton_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._ReturnOriginButton_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ReturnOriginButton_3.Image = CType(resources.GetObject("_ReturnOriginButton_3.Image"), System.Drawing.Image)
        Me._ReturnOriginButton_3.Location = New System.Drawing.Point(522, 87)
        Me._ReturnOriginButton_3.Name = "_ReturnOriginButton_3"
        Me._ReturnOriginButton_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ReturnOriginButton_3.Size = New System.Drawing.Size(37, 37)
        Me._ReturnOriginButton_3.TabIndex = 77
        Me._ReturnOriginButton_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._ReturnOriginButton_3.UseVisualStyleBackColor = False
        '
        '_FrameStep_3
        '
        Me._FrameStep_3.BackColor = System.Drawing.SystemColors.Control
        Me._FrameStep_3.Controls.Add(Me._TextStep_3)
        Me._FrameStep_3.Controls.Add(Me._CommandStep_3)
        Me._FrameStep_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameStep_3.Location = New System.Drawing.Point(210, 75)
        Me._FrameStep_3.Name = "_FrameStep_3"
        Me._FrameStep_3.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameStep_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameStep_3.Size = New System.Drawing.Size(93, 55)
        Me._FrameStep_3.TabIndex = 134
        Me._FrameStep_3.TabStop = False
        Me._FrameStep_3.Text = "ｽﾃｯﾌﾟ数"
        '
        '_TextStep_3
        '
        Me._TextStep_3.AcceptsReturn = True
        Me._TextStep_3.BackColor = System.Drawing.SystemColors.Window
        Me._TextStep_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextStep_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextStep_3.Location = New System.Drawing.Point(8, 24)
        Me._TextStep_3.MaxLength = 5
        Me._TextStep_3.Name = "_TextStep_3"
        Me._TextStep_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextStep_3.Size = New System.Drawing.Size(37, 19)
        Me._TextStep_3.TabIndex = 136
        Me._TextStep_3.Text = "12000"
        Me._TextStep_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_CommandStep_3
        '
        Me._CommandStep_3.BackColor = System.Drawing.SystemColors.Control
        Me._CommandStep_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandStep_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandStep_3.Image = CType(resources.GetObject("_CommandStep_3.Image"), System.Drawing.Image)
        Me._CommandStep_3.Location = New System.Drawing.Point(50, 22)
        Me._CommandStep_3.Name = "_CommandStep_3"
        Me._CommandStep_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandStep_3.Size = New System.Drawing.Size(39, 25)
        Me._CommandStep_3.TabIndex = 135
        Me._CommandStep_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._CommandStep_3.UseVisualStyleBackColor = False
        '
        '_FrameVolt_3
        '
        Me._FrameVolt_3.BackColor = System.Drawing.SystemColors.Control
        Me._FrameVolt_3.Controls.Add(Me._TextCurrentVolt_3)
        Me._FrameVolt_3.Controls.Add(Me._CommandVolt_3)
        Me._FrameVolt_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameVolt_3.Location = New System.Drawing.Point(302, 75)
        Me._FrameVolt_3.Name = "_FrameVolt_3"
        Me._FrameVolt_3.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameVolt_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameVolt_3.Size = New System.Drawing.Size(164, 55)
        Me._FrameVolt_3.TabIndex = 122
        Me._FrameVolt_3.TabStop = False
        Me._FrameVolt_3.Text = "印加電圧"
        '
        '_TextCurrentVolt_3
        '
        Me._TextCurrentVolt_3.AcceptsReturn = True
        Me._TextCurrentVolt_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._TextCurrentVolt_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextCurrentVolt_3.Enabled = False
        Me._TextCurrentVolt_3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextCurrentVolt_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextCurrentVolt_3.Location = New System.Drawing.Point(8, 21)
        Me._TextCurrentVolt_3.MaxLength = 0
        Me._TextCurrentVolt_3.Name = "_TextCurrentVolt_3"
        Me._TextCurrentVolt_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextCurrentVolt_3.Size = New System.Drawing.Size(106, 20)
        Me._TextCurrentVolt_3.TabIndex = 124
        Me._TextCurrentVolt_3.Text = "1234567890.999"
        Me._TextCurrentVolt_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_CommandVolt_3
        '
        Me._CommandVolt_3.BackColor = System.Drawing.SystemColors.Control
        Me._CommandVolt_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandVolt_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandVolt_3.Image = CType(resources.GetObject("_CommandVolt_3.Image"), System.Drawing.Image)
        Me._CommandVolt_3.Location = New System.Drawing.Point(120, 15)
        Me._CommandVolt_3.Name = "_CommandVolt_3"
        Me._CommandVolt_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandVolt_3.Size = New System.Drawing.Size(34, 31)
        Me._CommandVolt_3.TabIndex = 123
        Me._CommandVolt_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._CommandVolt_3.UseVisualStyleBackColor = False
        '
        '_FrameAxis_2
        '
        Me._FrameAxis_2.BackColor = System.Drawing.SystemColors.Control
        Me._FrameAxis_2.Controls.Add(Me._Frame2_2)
        Me._FrameAxis_2.Controls.Add(Me._Frame3_2)
        Me._FrameAxis_2.Controls.Add(Me._ResetButton_2)
        Me._FrameAxis_2.Controls.Add(Me._ZeroButton_2)
        Me._FrameAxis_2.Controls.Add(Me._StopButton_2)
        Me._FrameAxis_2.Controls.Add(Me._Frame6_2)
        Me._FrameAxis_2.Controls.Add(Me._Frame7_2)
        Me._FrameAxis_2.Controls.Add(Me._Frame8_2)
        Me._FrameAxis_2.Controls.Add(Me._ReturnOriginButton_2)
        Me._FrameAxis_2.Controls.Add(Me._FrameStep_2)
        Me._FrameAxis_2.Controls.Add(Me._FrameVolt_2)
        Me._FrameAxis_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameAxis_2.Location = New System.Drawing.Point(0, 300)
        Me._FrameAxis_2.Name = "_FrameAxis_2"
        Me._FrameAxis_2.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameAxis_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameAxis_2.Size = New System.Drawing.Size(568, 136)
        Me._FrameAxis_2.TabIndex = 51
        Me._FrameAxis_2.TabStop = False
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
        Me._Frame2_2.Size = New System.Drawing.Size(199, 40)
        Me._Frame2_2.TabIndex = 74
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
        Me._TextAxisName_2.Location = New System.Drawing.Point(6, 15)
        Me._TextAxisName_2.MaxLength = 0
        Me._TextAxisName_2.Name = "_TextAxisName_2"
        Me._TextAxisName_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextAxisName_2.Size = New System.Drawing.Size(187, 19)
        Me._TextAxisName_2.TabIndex = 75
        '
        '_Frame3_2
        '
        Me._Frame3_2.BackColor = System.Drawing.SystemColors.Control
        Me._Frame3_2.Controls.Add(Me._TextCurrentPos_2)
        Me._Frame3_2.Controls.Add(Me._LabelUnit_2)
        Me._Frame3_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame3_2.Location = New System.Drawing.Point(6, 51)
        Me._Frame3_2.Name = "_Frame3_2"
        Me._Frame3_2.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame3_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame3_2.Size = New System.Drawing.Size(154, 40)
        Me._Frame3_2.TabIndex = 71
        Me._Frame3_2.TabStop = False
        Me._Frame3_2.Text = "現在位置"
        '
        '_TextCurrentPos_2
        '
        Me._TextCurrentPos_2.AcceptsReturn = True
        Me._TextCurrentPos_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._TextCurrentPos_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextCurrentPos_2.Enabled = False
        Me._TextCurrentPos_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextCurrentPos_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextCurrentPos_2.Location = New System.Drawing.Point(6, 15)
        Me._TextCurrentPos_2.MaxLength = 0
        Me._TextCurrentPos_2.Name = "_TextCurrentPos_2"
        Me._TextCurrentPos_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextCurrentPos_2.Size = New System.Drawing.Size(103, 20)
        Me._TextCurrentPos_2.TabIndex = 72
        Me._TextCurrentPos_2.Text = "0"
        Me._TextCurrentPos_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_LabelUnit_2
        '
        Me._LabelUnit_2.BackColor = System.Drawing.SystemColors.Control
        Me._LabelUnit_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelUnit_2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._LabelUnit_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelUnit_2.Location = New System.Drawing.Point(108, 18)
        Me._LabelUnit_2.Name = "_LabelUnit_2"
        Me._LabelUnit_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelUnit_2.Size = New System.Drawing.Size(45, 16)
        Me._LabelUnit_2.TabIndex = 73
        Me._LabelUnit_2.Text = "パルス"
        '
        '_ResetButton_2
        '
        Me._ResetButton_2.BackColor = System.Drawing.SystemColors.Control
        Me._ResetButton_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._ResetButton_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ResetButton_2.Image = CType(resources.GetObject("_ResetButton_2.Image"), System.Drawing.Image)
        Me._ResetButton_2.Location = New System.Drawing.Point(168, 60)
        Me._ResetButton_2.Name = "_ResetButton_2"
        Me._ResetButton_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ResetButton_2.Size = New System.Drawing.Size(34, 31)
        Me._ResetButton_2.TabIndex = 70
        Me._ResetButton_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._ResetButton_2.UseVisualStyleBackColor = False
        '
        '_ZeroButton_2
        '
        Me._ZeroButton_2.BackColor = System.Drawing.SystemColors.Control
        Me._ZeroButton_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._ZeroButton_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ZeroButton_2.Image = CType(resources.GetObject("_ZeroButton_2.Image"), System.Drawing.Image)
        Me._ZeroButton_2.Location = New System.Drawing.Point(168, 99)
        Me._ZeroButton_2.Name = "_ZeroButton_2"
        Me._ZeroButton_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ZeroButton_2.Size = New System.Drawing.Size(34, 31)
        Me._ZeroButton_2.TabIndex = 69
        Me._ZeroButton_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._ZeroButton_2.UseVisualStyleBackColor = False
        '
        '_StopButton_2
        '
        Me._StopButton_2.BackColor = System.Drawing.SystemColors.Control
        Me._StopButton_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._StopButton_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._StopButton_2.Image = CType(resources.GetObject("_StopButton_2.Image"), System.Drawing.Image)
        Me._StopButton_2.Location = New System.Drawing.Point(474, 87)
        Me._StopButton_2.Name = "_StopButton_2"
        Me._StopButton_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._StopButton_2.Size = New System.Drawing.Size(37, 37)
        Me._StopButton_2.TabIndex = 68
        Me._StopButton_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._StopButton_2.UseVisualStyleBackColor = False
        '
        '_Frame6_2
        '
        Me._Frame6_2.BackColor = System.Drawing.SystemColors.Control
        Me._Frame6_2.Controls.Add(Me._ComboSpeed_2)
        Me._Frame6_2.Controls.Add(Me._mFFButton_2)
        Me._Frame6_2.Controls.Add(Me._mRRButton_2)
        Me._Frame6_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame6_2.Location = New System.Drawing.Point(210, 75)
        Me._Frame6_2.Name = "_Frame6_2"
        Me._Frame6_2.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame6_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame6_2.Size = New System.Drawing.Size(256, 55)
        Me._Frame6_2.TabIndex = 64
        Me._Frame6_2.TabStop = False
        Me._Frame6_2.Text = "ﾏﾆｭｱﾙ移動"
        '
        '_ComboSpeed_2
        '
        Me._ComboSpeed_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._ComboSpeed_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._ComboSpeed_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._ComboSpeed_2.ForeColor = System.Drawing.Color.Blue
        Me._ComboSpeed_2.Location = New System.Drawing.Point(48, 21)
        Me._ComboSpeed_2.Name = "_ComboSpeed_2"
        Me._ComboSpeed_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ComboSpeed_2.Size = New System.Drawing.Size(160, 20)
        Me._ComboSpeed_2.TabIndex = 67
        '
        '_mFFButton_2
        '
        Me._mFFButton_2.BackColor = System.Drawing.SystemColors.Control
        Me._mFFButton_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._mFFButton_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._mFFButton_2.Image = CType(resources.GetObject("_mFFButton_2.Image"), System.Drawing.Image)
        Me._mFFButton_2.Location = New System.Drawing.Point(6, 15)
        Me._mFFButton_2.Name = "_mFFButton_2"
        Me._mFFButton_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mFFButton_2.Size = New System.Drawing.Size(34, 31)
        Me._mFFButton_2.TabIndex = 66
        Me._mFFButton_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._mFFButton_2.UseVisualStyleBackColor = False
        '
        '_mRRButton_2
        '
        Me._mRRButton_2.BackColor = System.Drawing.SystemColors.Control
        Me._mRRButton_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._mRRButton_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._mRRButton_2.Image = CType(resources.GetObject("_mRRButton_2.Image"), System.Drawing.Image)
        Me._mRRButton_2.Location = New System.Drawing.Point(216, 15)
        Me._mRRButton_2.Name = "_mRRButton_2"
        Me._mRRButton_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mRRButton_2.Size = New System.Drawing.Size(34, 31)
        Me._mRRButton_2.TabIndex = 65
        Me._mRRButton_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._mRRButton_2.UseVisualStyleBackColor = False
        '
        '_Frame7_2
        '
        Me._Frame7_2.BackColor = System.Drawing.SystemColors.Control
        Me._Frame7_2.Controls.Add(Me._Frame4_2)
        Me._Frame7_2.Controls.Add(Me._Frame5_2)
        Me._Frame7_2.Controls.Add(Me._FrameOpenClose_2)
        Me._Frame7_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame7_2.Location = New System.Drawing.Point(210, 9)
        Me._Frame7_2.Name = "_Frame7_2"
        Me._Frame7_2.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame7_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame7_2.Size = New System.Drawing.Size(352, 64)
        Me._Frame7_2.TabIndex = 57
        Me._Frame7_2.TabStop = False
        Me._Frame7_2.Text = "指定量移動"
        '
        '_Frame4_2
        '
        Me._Frame4_2.BackColor = System.Drawing.SystemColors.Control
        Me._Frame4_2.Controls.Add(Me._pRRButton_2)
        Me._Frame4_2.Controls.Add(Me._pFFButton_2)
        Me._Frame4_2.Controls.Add(Me._TextPulse_2)
        Me._Frame4_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame4_2.Location = New System.Drawing.Point(156, 9)
        Me._Frame4_2.Name = "_Frame4_2"
        Me._Frame4_2.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame4_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame4_2.Size = New System.Drawing.Size(190, 49)
        Me._Frame4_2.TabIndex = 60
        Me._Frame4_2.TabStop = False
        Me._Frame4_2.Text = "移動量"
        '
        '_pRRButton_2
        '
        Me._pRRButton_2.BackColor = System.Drawing.SystemColors.Control
        Me._pRRButton_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._pRRButton_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pRRButton_2.Image = CType(resources.GetObject("_pRRButton_2.Image"), System.Drawing.Image)
        Me._pRRButton_2.Location = New System.Drawing.Point(153, 15)
        Me._pRRButton_2.Name = "_pRRButton_2"
        Me._pRRButton_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._pRRButton_2.Size = New System.Drawing.Size(31, 28)
        Me._pRRButton_2.TabIndex = 63
        Me._pRRButton_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._pRRButton_2.UseVisualStyleBackColor = False
        '
        '_pFFButton_2
        '
        Me._pFFButton_2.BackColor = System.Drawing.SystemColors.Control
        Me._pFFButton_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._pFFButton_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pFFButton_2.Image = CType(resources.GetObject("_pFFButton_2.Image"), System.Drawing.Image)
        Me._pFFButton_2.Location = New System.Drawing.Point(6, 15)
        Me._pFFButton_2.Name = "_pFFButton_2"
        Me._pFFButton_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._pFFButton_2.Size = New System.Drawing.Size(31, 28)
        Me._pFFButton_2.TabIndex = 62
        Me._pFFButton_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._pFFButton_2.UseVisualStyleBackColor = False
        '
        '_TextPulse_2
        '
        Me._TextPulse_2.AcceptsReturn = True
        Me._TextPulse_2.BackColor = System.Drawing.SystemColors.Window
        Me._TextPulse_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextPulse_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextPulse_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextPulse_2.Location = New System.Drawing.Point(39, 18)
        Me._TextPulse_2.MaxLength = 0
        Me._TextPulse_2.Name = "_TextPulse_2"
        Me._TextPulse_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextPulse_2.Size = New System.Drawing.Size(109, 20)
        Me._TextPulse_2.TabIndex = 61
        Me._TextPulse_2.Text = "1000"
        Me._TextPulse_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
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
        Me._Frame5_2.Size = New System.Drawing.Size(148, 43)
        Me._Frame5_2.TabIndex = 58
        Me._Frame5_2.TabStop = False
        Me._Frame5_2.Text = "速度"
        '
        '_TextSpeed_2
        '
        Me._TextSpeed_2.AcceptsReturn = True
        Me._TextSpeed_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._TextSpeed_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextSpeed_2.Enabled = False
        Me._TextSpeed_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextSpeed_2.ForeColor = System.Drawing.Color.Black
        Me._TextSpeed_2.Location = New System.Drawing.Point(6, 15)
        Me._TextSpeed_2.MaxLength = 0
        Me._TextSpeed_2.Name = "_TextSpeed_2"
        Me._TextSpeed_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextSpeed_2.Size = New System.Drawing.Size(136, 20)
        Me._TextSpeed_2.TabIndex = 59
        Me._TextSpeed_2.Text = "-"
        Me._TextSpeed_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_FrameOpenClose_2
        '
        Me._FrameOpenClose_2.BackColor = System.Drawing.SystemColors.Control
        Me._FrameOpenClose_2.Controls.Add(Me._OptionOpen_2)
        Me._FrameOpenClose_2.Controls.Add(Me._OptionClose_2)
        Me._FrameOpenClose_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameOpenClose_2.Location = New System.Drawing.Point(6, 15)
        Me._FrameOpenClose_2.Name = "_FrameOpenClose_2"
        Me._FrameOpenClose_2.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameOpenClose_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameOpenClose_2.Size = New System.Drawing.Size(148, 43)
        Me._FrameOpenClose_2.TabIndex = 107
        Me._FrameOpenClose_2.TabStop = False
        Me._FrameOpenClose_2.Text = "FULLCL"
        '
        '_OptionOpen_2
        '
        Me._OptionOpen_2.BackColor = System.Drawing.SystemColors.Control
        Me._OptionOpen_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionOpen_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionOpen_2.Location = New System.Drawing.Point(9, 18)
        Me._OptionOpen_2.Name = "_OptionOpen_2"
        Me._OptionOpen_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionOpen_2.Size = New System.Drawing.Size(61, 14)
        Me._OptionOpen_2.TabIndex = 109
        Me._OptionOpen_2.TabStop = True
        Me._OptionOpen_2.Text = "TRACK"
        Me._OptionOpen_2.UseVisualStyleBackColor = False
        '
        '_OptionClose_2
        '
        Me._OptionClose_2.BackColor = System.Drawing.SystemColors.Control
        Me._OptionClose_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionClose_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionClose_2.Location = New System.Drawing.Point(75, 18)
        Me._OptionClose_2.Name = "_OptionClose_2"
        Me._OptionClose_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionClose_2.Size = New System.Drawing.Size(64, 14)
        Me._OptionClose_2.TabIndex = 108
        Me._OptionClose_2.TabStop = True
        Me._OptionClose_2.Text = "LOCK"
        Me._OptionClose_2.UseVisualStyleBackColor = False
        '
        '_Frame8_2
        '
        Me._Frame8_2.BackColor = System.Drawing.SystemColors.Control
        Me._Frame8_2.Controls.Add(Me._JOGpOption_2)
        Me._Frame8_2.Controls.Add(Me._JOGButton_2)
        Me._Frame8_2.Controls.Add(Me._JOGnOption_2)
        Me._Frame8_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame8_2.Location = New System.Drawing.Point(6, 93)
        Me._Frame8_2.Name = "_Frame8_2"
        Me._Frame8_2.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame8_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame8_2.Size = New System.Drawing.Size(154, 37)
        Me._Frame8_2.TabIndex = 53
        Me._Frame8_2.TabStop = False
        Me._Frame8_2.Text = "JOG"
        '
        '_JOGpOption_2
        '
        Me._JOGpOption_2.BackColor = System.Drawing.SystemColors.Control
        Me._JOGpOption_2.Checked = True
        Me._JOGpOption_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._JOGpOption_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._JOGpOption_2.Location = New System.Drawing.Point(33, 15)
        Me._JOGpOption_2.Name = "_JOGpOption_2"
        Me._JOGpOption_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._JOGpOption_2.Size = New System.Drawing.Size(28, 16)
        Me._JOGpOption_2.TabIndex = 56
        Me._JOGpOption_2.TabStop = True
        Me._JOGpOption_2.Text = "+"
        Me._JOGpOption_2.UseVisualStyleBackColor = False
        '
        '_JOGButton_2
        '
        Me._JOGButton_2.BackColor = System.Drawing.SystemColors.Control
        Me._JOGButton_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._JOGButton_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._JOGButton_2.Image = CType(resources.GetObject("_JOGButton_2.Image"), System.Drawing.Image)
        Me._JOGButton_2.Location = New System.Drawing.Point(117, 12)
        Me._JOGButton_2.Name = "_JOGButton_2"
        Me._JOGButton_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._JOGButton_2.Size = New System.Drawing.Size(22, 22)
        Me._JOGButton_2.TabIndex = 55
        Me._JOGButton_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._JOGButton_2.UseVisualStyleBackColor = False
        '
        '_JOGnOption_2
        '
        Me._JOGnOption_2.BackColor = System.Drawing.SystemColors.Control
        Me._JOGnOption_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._JOGnOption_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._JOGnOption_2.Location = New System.Drawing.Point(75, 15)
        Me._JOGnOption_2.Name = "_JOGnOption_2"
        Me._JOGnOption_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._JOGnOption_2.Size = New System.Drawing.Size(28, 16)
        Me._JOGnOption_2.TabIndex = 54
        Me._JOGnOption_2.TabStop = True
        Me._JOGnOption_2.Text = "-"
        Me._JOGnOption_2.UseVisualStyleBackColor = False
        '
        '_ReturnOriginButton_2
        '
        Me._ReturnOriginButton_2.BackColor = System.Drawing.SystemColors.Control
        Me._ReturnOriginButton_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._ReturnOriginButton_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ReturnOriginButton_2.Image = CType(resources.GetObject("_ReturnOriginButton_2.Image"), System.Drawing.Image)
        Me._ReturnOriginButton_2.Location = New System.Drawing.Point(522, 87)
        Me._ReturnOriginButton_2.Name = "_ReturnOriginButton_2"
        Me._ReturnOriginButton_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ReturnOriginButton_2.Size = New System.Drawing.Size(37, 37)
        Me._ReturnOriginButton_2.TabIndex = 52
        Me._ReturnOriginButton_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._ReturnOriginButton_2.UseVisualStyleBackColor = False
        '
        '_FrameStep_2
        '
        Me._FrameStep_2.BackColor = System.Drawing.SystemColors.Control
        Me._FrameStep_2.Controls.Add(Me._TextStep_2)
        Me._FrameStep_2.Controls.Add(Me._CommandStep_2)
        Me._FrameStep_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameStep_2.Location = New System.Drawing.Point(210, 75)
        Me._FrameStep_2.Name = "_FrameStep_2"
        Me._FrameStep_2.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameStep_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameStep_2.Size = New System.Drawing.Size(93, 55)
        Me._FrameStep_2.TabIndex = 131
        Me._FrameStep_2.TabStop = False
        Me._FrameStep_2.Text = "ｽﾃｯﾌﾟ数"
        '
        '_TextStep_2
        '
        Me._TextStep_2.AcceptsReturn = True
        Me._TextStep_2.BackColor = System.Drawing.SystemColors.Window
        Me._TextStep_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextStep_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextStep_2.Location = New System.Drawing.Point(8, 24)
        Me._TextStep_2.MaxLength = 5
        Me._TextStep_2.Name = "_TextStep_2"
        Me._TextStep_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextStep_2.Size = New System.Drawing.Size(37, 19)
        Me._TextStep_2.TabIndex = 133
        Me._TextStep_2.Text = "12000"
        Me._TextStep_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_CommandStep_2
        '
        Me._CommandStep_2.BackColor = System.Drawing.SystemColors.Control
        Me._CommandStep_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandStep_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandStep_2.Image = CType(resources.GetObject("_CommandStep_2.Image"), System.Drawing.Image)
        Me._CommandStep_2.Location = New System.Drawing.Point(50, 22)
        Me._CommandStep_2.Name = "_CommandStep_2"
        Me._CommandStep_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandStep_2.Size = New System.Drawing.Size(39, 25)
        Me._CommandStep_2.TabIndex = 132
        Me._CommandStep_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._CommandStep_2.UseVisualStyleBackColor = False
        '
        '_FrameVolt_2
        '
        Me._FrameVolt_2.BackColor = System.Drawing.SystemColors.Control
        Me._FrameVolt_2.Controls.Add(Me._TextCurrentVolt_2)
        Me._FrameVolt_2.Controls.Add(Me._CommandVolt_2)
        Me._FrameVolt_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameVolt_2.Location = New System.Drawing.Point(302, 75)
        Me._FrameVolt_2.Name = "_FrameVolt_2"
        Me._FrameVolt_2.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameVolt_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameVolt_2.Size = New System.Drawing.Size(164, 55)
        Me._FrameVolt_2.TabIndex = 119
        Me._FrameVolt_2.TabStop = False
        Me._FrameVolt_2.Text = "印加電圧"
        '
        '_TextCurrentVolt_2
        '
        Me._TextCurrentVolt_2.AcceptsReturn = True
        Me._TextCurrentVolt_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._TextCurrentVolt_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextCurrentVolt_2.Enabled = False
        Me._TextCurrentVolt_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextCurrentVolt_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextCurrentVolt_2.Location = New System.Drawing.Point(8, 21)
        Me._TextCurrentVolt_2.MaxLength = 0
        Me._TextCurrentVolt_2.Name = "_TextCurrentVolt_2"
        Me._TextCurrentVolt_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextCurrentVolt_2.Size = New System.Drawing.Size(106, 20)
        Me._TextCurrentVolt_2.TabIndex = 121
        Me._TextCurrentVolt_2.Text = "1234567890.999"
        Me._TextCurrentVolt_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_CommandVolt_2
        '
        Me._CommandVolt_2.BackColor = System.Drawing.SystemColors.Control
        Me._CommandVolt_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandVolt_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandVolt_2.Image = CType(resources.GetObject("_CommandVolt_2.Image"), System.Drawing.Image)
        Me._CommandVolt_2.Location = New System.Drawing.Point(120, 15)
        Me._CommandVolt_2.Name = "_CommandVolt_2"
        Me._CommandVolt_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandVolt_2.Size = New System.Drawing.Size(34, 31)
        Me._CommandVolt_2.TabIndex = 120
        Me._CommandVolt_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._CommandVolt_2.UseVisualStyleBackColor = False
        '
        '_FrameAxis_1
        '
        Me._FrameAxis_1.BackColor = System.Drawing.SystemColors.Control
        Me._FrameAxis_1.Controls.Add(Me._Frame2_1)
        Me._FrameAxis_1.Controls.Add(Me._Frame3_1)
        Me._FrameAxis_1.Controls.Add(Me._ResetButton_1)
        Me._FrameAxis_1.Controls.Add(Me._ZeroButton_1)
        Me._FrameAxis_1.Controls.Add(Me._StopButton_1)
        Me._FrameAxis_1.Controls.Add(Me._Frame7_1)
        Me._FrameAxis_1.Controls.Add(Me._Frame8_1)
        Me._FrameAxis_1.Controls.Add(Me._ReturnOriginButton_1)
        Me._FrameAxis_1.Controls.Add(Me._Frame6_1)
        Me._FrameAxis_1.Controls.Add(Me._FrameStep_1)
        Me._FrameAxis_1.Controls.Add(Me._FrameVolt_1)
        Me._FrameAxis_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameAxis_1.Location = New System.Drawing.Point(0, 162)
    End Sub
End Class
