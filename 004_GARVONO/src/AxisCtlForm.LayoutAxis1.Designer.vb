Partial Class AxisCtlForm
	Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AxisCtlForm))
        '
		'_FrameAxis_1
		'
		Me._FrameAxis_1.Name = "_FrameAxis_1"
        Me._FrameAxis_1.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameAxis_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._FrameAxis_1.Size = New System.Drawing.Size(568, 136)
		Me._FrameAxis_1.TabIndex = 26
		Me._FrameAxis_1.TabStop = False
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
		Me._Frame2_1.Size = New System.Drawing.Size(199, 40)
		Me._Frame2_1.TabIndex = 49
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
		Me._TextAxisName_1.Location = New System.Drawing.Point(6, 15)
		Me._TextAxisName_1.MaxLength = 0
		Me._TextAxisName_1.Name = "_TextAxisName_1"
		Me._TextAxisName_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextAxisName_1.Size = New System.Drawing.Size(187, 19)
		Me._TextAxisName_1.TabIndex = 50
		'
		'_Frame3_1
		'
		Me._Frame3_1.BackColor = System.Drawing.SystemColors.Control
		Me._Frame3_1.Controls.Add(Me._TextCurrentPos_1)
		Me._Frame3_1.Controls.Add(Me._LabelUnit_1)
		Me._Frame3_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Frame3_1.Location = New System.Drawing.Point(6, 51)
		Me._Frame3_1.Name = "_Frame3_1"
        Me._Frame3_1.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame3_1.Size = New System.Drawing.Size(154, 40)
		Me._Frame3_1.TabIndex = 46
		Me._Frame3_1.TabStop = False
		Me._Frame3_1.Text = "現在位置"
		'
		'_TextCurrentPos_1
		'
        Me._TextCurrentPos_1.AcceptsReturn = True
        Me._TextCurrentPos_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._TextCurrentPos_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextCurrentPos_1.Enabled = False
        Me._TextCurrentPos_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._TextCurrentPos_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextCurrentPos_1.Location = New System.Drawing.Point(6, 15)
		Me._TextCurrentPos_1.MaxLength = 0
		Me._TextCurrentPos_1.Name = "_TextCurrentPos_1"
		Me._TextCurrentPos_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextCurrentPos_1.Size = New System.Drawing.Size(103, 20)
		Me._TextCurrentPos_1.TabIndex = 47
		Me._TextCurrentPos_1.Text = "0"
		Me._TextCurrentPos_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'_LabelUnit_1
		'
		Me._LabelUnit_1.BackColor = System.Drawing.SystemColors.Control
		Me._LabelUnit_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelUnit_1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._LabelUnit_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LabelUnit_1.Location = New System.Drawing.Point(108, 18)
		Me._LabelUnit_1.Name = "_LabelUnit_1"
		Me._LabelUnit_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LabelUnit_1.Size = New System.Drawing.Size(45, 16)
		Me._LabelUnit_1.TabIndex = 48
		Me._LabelUnit_1.Text = "パルス"
		'
		'_ResetButton_1
		'
		Me._ResetButton_1.BackColor = System.Drawing.SystemColors.Control
		Me._ResetButton_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._ResetButton_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ResetButton_1.Image = CType(resources.GetObject("_ResetButton_1.Image"), System.Drawing.Image)
		Me._ResetButton_1.Location = New System.Drawing.Point(168, 60)
		Me._ResetButton_1.Name = "_ResetButton_1"
		Me._ResetButton_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._ResetButton_1.Size = New System.Drawing.Size(34, 31)
		Me._ResetButton_1.TabIndex = 45
		Me._ResetButton_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me._ResetButton_1.UseVisualStyleBackColor = False
		'
		'_ZeroButton_1
		'
		Me._ZeroButton_1.BackColor = System.Drawing.SystemColors.Control
		Me._ZeroButton_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._ZeroButton_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ZeroButton_1.Image = CType(resources.GetObject("_ZeroButton_1.Image"), System.Drawing.Image)
		Me._ZeroButton_1.Location = New System.Drawing.Point(168, 99)
		Me._ZeroButton_1.Name = "_ZeroButton_1"
		Me._ZeroButton_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._ZeroButton_1.Size = New System.Drawing.Size(34, 31)
		Me._ZeroButton_1.TabIndex = 44
		Me._ZeroButton_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me._ZeroButton_1.UseVisualStyleBackColor = False
		'
		'_StopButton_1
		'
		Me._StopButton_1.BackColor = System.Drawing.SystemColors.Control
		Me._StopButton_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._StopButton_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._StopButton_1.Image = CType(resources.GetObject("_StopButton_1.Image"), System.Drawing.Image)
		Me._StopButton_1.Location = New System.Drawing.Point(474, 87)
		Me._StopButton_1.Name = "_StopButton_1"
		Me._StopButton_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._StopButton_1.Size = New System.Drawing.Size(37, 37)
		Me._StopButton_1.TabIndex = 43
		Me._StopButton_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me._StopButton_1.UseVisualStyleBackColor = False
		'
		'_Frame7_1
		'
		Me._Frame7_1.BackColor = System.Drawing.SystemColors.Control
		Me._Frame7_1.Controls.Add(Me._Frame4_1)
		Me._Frame7_1.Controls.Add(Me._Frame5_1)
		Me._Frame7_1.Controls.Add(Me._FrameOpenClose_1)
		Me._Frame7_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Frame7_1.Location = New System.Drawing.Point(210, 9)
		Me._Frame7_1.Name = "_Frame7_1"
        Me._Frame7_1.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame7_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame7_1.Size = New System.Drawing.Size(352, 64)
		Me._Frame7_1.TabIndex = 32
		Me._Frame7_1.TabStop = False
		Me._Frame7_1.Text = "指定量移動"
		'
		'_Frame4_1
		'
		Me._Frame4_1.BackColor = System.Drawing.SystemColors.Control
		Me._Frame4_1.Controls.Add(Me._pRRButton_1)
		Me._Frame4_1.Controls.Add(Me._pFFButton_1)
		Me._Frame4_1.Controls.Add(Me._TextPulse_1)
		Me._Frame4_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Frame4_1.Location = New System.Drawing.Point(156, 9)
		Me._Frame4_1.Name = "_Frame4_1"
        Me._Frame4_1.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame4_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame4_1.Size = New System.Drawing.Size(190, 49)
		Me._Frame4_1.TabIndex = 35
		Me._Frame4_1.TabStop = False
		Me._Frame4_1.Text = "移動量"
		'
		'_pRRButton_1
		'
		Me._pRRButton_1.BackColor = System.Drawing.SystemColors.Control
		Me._pRRButton_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._pRRButton_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pRRButton_1.Image = CType(resources.GetObject("_pRRButton_1.Image"), System.Drawing.Image)
		Me._pRRButton_1.Location = New System.Drawing.Point(153, 15)
		Me._pRRButton_1.Name = "_pRRButton_1"
		Me._pRRButton_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._pRRButton_1.Size = New System.Drawing.Size(31, 28)
		Me._pRRButton_1.TabIndex = 38
		Me._pRRButton_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me._pRRButton_1.UseVisualStyleBackColor = False
		'
		'_pFFButton_1
		'
		Me._pFFButton_1.BackColor = System.Drawing.SystemColors.Control
		Me._pFFButton_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._pFFButton_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pFFButton_1.Image = CType(resources.GetObject("_pFFButton_1.Image"), System.Drawing.Image)
		Me._pFFButton_1.Location = New System.Drawing.Point(6, 15)
		Me._pFFButton_1.Name = "_pFFButton_1"
		Me._pFFButton_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._pFFButton_1.Size = New System.Drawing.Size(31, 28)
		Me._pFFButton_1.TabIndex = 37
		Me._pFFButton_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me._pFFButton_1.UseVisualStyleBackColor = False
		'
		'_TextPulse_1
		'
		Me._TextPulse_1.AcceptsReturn = True
		Me._TextPulse_1.BackColor = System.Drawing.SystemColors.Window
		Me._TextPulse_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextPulse_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._TextPulse_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextPulse_1.Location = New System.Drawing.Point(39, 18)
		Me._TextPulse_1.MaxLength = 0
		Me._TextPulse_1.Name = "_TextPulse_1"
		Me._TextPulse_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextPulse_1.Size = New System.Drawing.Size(109, 20)
		Me._TextPulse_1.TabIndex = 36
		Me._TextPulse_1.Text = "1000"
		Me._TextPulse_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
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
		Me._Frame5_1.Size = New System.Drawing.Size(148, 43)
		Me._Frame5_1.TabIndex = 33
		Me._Frame5_1.TabStop = False
		Me._Frame5_1.Text = "速度"
		'
		'_TextSpeed_1
		'
		Me._TextSpeed_1.AcceptsReturn = True
		Me._TextSpeed_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._TextSpeed_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextSpeed_1.Enabled = False
        Me._TextSpeed_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._TextSpeed_1.ForeColor = System.Drawing.Color.Black
		Me._TextSpeed_1.Location = New System.Drawing.Point(6, 15)
		Me._TextSpeed_1.MaxLength = 0
		Me._TextSpeed_1.Name = "_TextSpeed_1"
		Me._TextSpeed_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextSpeed_1.Size = New System.Drawing.Size(136, 20)
		Me._TextSpeed_1.TabIndex = 34
		Me._TextSpeed_1.Text = "-"
		Me._TextSpeed_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_FrameOpenClose_1
		'
		Me._FrameOpenClose_1.BackColor = System.Drawing.SystemColors.Control
		Me._FrameOpenClose_1.Controls.Add(Me._OptionOpen_1)
		Me._FrameOpenClose_1.Controls.Add(Me._OptionClose_1)
		Me._FrameOpenClose_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._FrameOpenClose_1.Location = New System.Drawing.Point(6, 15)
		Me._FrameOpenClose_1.Name = "_FrameOpenClose_1"
        Me._FrameOpenClose_1.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameOpenClose_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._FrameOpenClose_1.Size = New System.Drawing.Size(148, 43)
		Me._FrameOpenClose_1.TabIndex = 101
		Me._FrameOpenClose_1.TabStop = False
		Me._FrameOpenClose_1.Text = "FULLCL"
		'
		'_OptionOpen_1
		'
		Me._OptionOpen_1.BackColor = System.Drawing.SystemColors.Control
		Me._OptionOpen_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptionOpen_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptionOpen_1.Location = New System.Drawing.Point(9, 18)
		Me._OptionOpen_1.Name = "_OptionOpen_1"
		Me._OptionOpen_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptionOpen_1.Size = New System.Drawing.Size(61, 14)
		Me._OptionOpen_1.TabIndex = 103
		Me._OptionOpen_1.TabStop = True
		Me._OptionOpen_1.Text = "TRACK"
		Me._OptionOpen_1.UseVisualStyleBackColor = False
		'
		'_OptionClose_1
		'
		Me._OptionClose_1.BackColor = System.Drawing.SystemColors.Control
		Me._OptionClose_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptionClose_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptionClose_1.Location = New System.Drawing.Point(75, 18)
		Me._OptionClose_1.Name = "_OptionClose_1"
		Me._OptionClose_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptionClose_1.Size = New System.Drawing.Size(64, 14)
		Me._OptionClose_1.TabIndex = 102
		Me._OptionClose_1.TabStop = True
		Me._OptionClose_1.Text = "LOCK"
		Me._OptionClose_1.UseVisualStyleBackColor = False
		'
		'_Frame8_1
		'
		Me._Frame8_1.BackColor = System.Drawing.SystemColors.Control
		Me._Frame8_1.Controls.Add(Me._JOGpOption_1)
		Me._Frame8_1.Controls.Add(Me._JOGButton_1)
		Me._Frame8_1.Controls.Add(Me._JOGnOption_1)
		Me._Frame8_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Frame8_1.Location = New System.Drawing.Point(6, 93)
		Me._Frame8_1.Name = "_Frame8_1"
        Me._Frame8_1.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame8_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame8_1.Size = New System.Drawing.Size(154, 37)
		Me._Frame8_1.TabIndex = 28
		Me._Frame8_1.TabStop = False
		Me._Frame8_1.Text = "JOG"
		'
		'_JOGpOption_1
		'
		Me._JOGpOption_1.BackColor = System.Drawing.SystemColors.Control
		Me._JOGpOption_1.Checked = True
		Me._JOGpOption_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._JOGpOption_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._JOGpOption_1.Location = New System.Drawing.Point(33, 15)
		Me._JOGpOption_1.Name = "_JOGpOption_1"
		Me._JOGpOption_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._JOGpOption_1.Size = New System.Drawing.Size(28, 16)
		Me._JOGpOption_1.TabIndex = 31
		Me._JOGpOption_1.TabStop = True
		Me._JOGpOption_1.Text = "+"
		Me._JOGpOption_1.UseVisualStyleBackColor = False
		'
		'_JOGButton_1
		'
		Me._JOGButton_1.BackColor = System.Drawing.SystemColors.Control
		Me._JOGButton_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._JOGButton_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._JOGButton_1.Image = CType(resources.GetObject("_JOGButton_1.Image"), System.Drawing.Image)
		Me._JOGButton_1.Location = New System.Drawing.Point(117, 12)
		Me._JOGButton_1.Name = "_JOGButton_1"
		Me._JOGButton_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._JOGButton_1.Size = New System.Drawing.Size(22, 22)
		Me._JOGButton_1.TabIndex = 30
		Me._JOGButton_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me._JOGButton_1.UseVisualStyleBackColor = False
		'
		'_JOGnOption_1
		'
		Me._JOGnOption_1.BackColor = System.Drawing.SystemColors.Control
		Me._JOGnOption_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._JOGnOption_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._JOGnOption_1.Location = New System.Drawing.Point(75, 15)
		Me._JOGnOption_1.Name = "_JOGnOption_1"
		Me._JOGnOption_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._JOGnOption_1.Size = New System.Drawing.Size(28, 16)
		Me._JOGnOption_1.TabIndex = 29
		Me._JOGnOption_1.TabStop = True
		Me._JOGnOption_1.Text = "-"
		Me._JOGnOption_1.UseVisualStyleBackColor = False
		'
		'_ReturnOriginButton_1
		'
		Me._ReturnOriginButton_1.BackColor = System.Drawing.SystemColors.Control
		Me._ReturnOriginButton_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._ReturnOriginButton_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ReturnOriginButton_1.Image = CType(resources.GetObject("_ReturnOriginButton_1.Image"), System.Drawing.Image)
		Me._ReturnOriginButton_1.Location = New System.Drawing.Point(522, 87)
		Me._ReturnOriginButton_1.Name = "_ReturnOriginButton_1"
		Me._ReturnOriginButton_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._ReturnOriginButton_1.Size = New System.Drawing.Size(37, 37)
		Me._ReturnOriginButton_1.TabIndex = 27
		Me._ReturnOriginButton_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me._ReturnOriginButton_1.UseVisualStyleBackColor = False
		'
		'_Frame6_1
		'
		Me._Frame6_1.BackColor = System.Drawing.SystemColors.Control
		Me._Frame6_1.Controls.Add(Me._ComboSpeed_1)
		Me._Frame6_1.Controls.Add(Me._mFFButton_1)
		Me._Frame6_1.Controls.Add(Me._mRRButton_1)
		Me._Frame6_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Frame6_1.Location = New System.Drawing.Point(210, 75)
		Me._Frame6_1.Name = "_Frame6_1"
        Me._Frame6_1.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame6_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame6_1.Size = New System.Drawing.Size(256, 55)
		Me._Frame6_1.TabIndex = 39
		Me._Frame6_1.TabStop = False
		Me._Frame6_1.Text = "ﾏﾆｭｱﾙ移動"
		'
		'_ComboSpeed_1
		'
		Me._ComboSpeed_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me._ComboSpeed_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._ComboSpeed_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._ComboSpeed_1.ForeColor = System.Drawing.Color.Blue
		Me._ComboSpeed_1.Location = New System.Drawing.Point(48, 21)
		Me._ComboSpeed_1.Name = "_ComboSpeed_1"
		Me._ComboSpeed_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._ComboSpeed_1.Size = New System.Drawing.Size(160, 20)
		Me._ComboSpeed_1.TabIndex = 42
		'
		'_mFFButton_1
		'
		Me._mFFButton_1.BackColor = System.Drawing.SystemColors.Control
		Me._mFFButton_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._mFFButton_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._mFFButton_1.Image = CType(resources.GetObject("_mFFButton_1.Image"), System.Drawing.Image)
		Me._mFFButton_1.Location = New System.Drawing.Point(6, 15)
		Me._mFFButton_1.Name = "_mFFButton_1"
		Me._mFFButton_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._mFFButton_1.Size = New System.Drawing.Size(34, 31)
		Me._mFFButton_1.TabIndex = 41
		Me._mFFButton_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me._mFFButton_1.UseVisualStyleBackColor = False
		'
		'_mRRButton_1
		'
		Me._mRRButton_1.BackColor = System.Drawing.SystemColors.Control
		Me._mRRButton_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._mRRButton_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._mRRButton_1.Image = CType(resources.GetObject("_mRRButton_1.Image"), System.Drawing.Image)
		Me._mRRButton_1.Location = New System.Drawing.Point(216, 15)
		Me._mRRButton_1.Name = "_mRRButton_1"
		Me._mRRButton_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._mRRButton_1.Size = New System.Drawing.Size(34, 31)
		Me._mRRButton_1.TabIndex = 40
		Me._mRRButton_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me._mRRButton_1.UseVisualStyleBackColor = False
		'
		'_FrameStep_1
		'
		Me._FrameStep_1.BackColor = System.Drawing.SystemColors.Control
		Me._FrameStep_1.Controls.Add(Me._TextStep_1)
		Me._FrameStep_1.Controls.Add(Me._CommandStep_1)
		Me._FrameStep_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._FrameStep_1.Location = New System.Drawing.Point(210, 75)
		Me._FrameStep_1.Name = "_FrameStep_1"
        Me._FrameStep_1.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameStep_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._FrameStep_1.Size = New System.Drawing.Size(93, 55)
		Me._FrameStep_1.TabIndex = 128
		Me._FrameStep_1.TabStop = False
		Me._FrameStep_1.Text = "ｽﾃｯﾌﾟ数"
		'
		'_TextStep_1
		'
		Me._TextStep_1.AcceptsReturn = True
		Me._TextStep_1.BackColor = System.Drawing.SystemColors.Window
		Me._TextStep_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextStep_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextStep_1.Location = New System.Drawing.Point(8, 24)
		Me._TextStep_1.MaxLength = 5
		Me._TextStep_1.Name = "_TextStep_1"
		Me._TextStep_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextStep_1.Size = New System.Drawing.Size(37, 19)
		Me._TextStep_1.TabIndex = 130
		Me._TextStep_1.Text = "12000"
		Me._TextStep_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'_CommandStep_1
		'
		Me._CommandStep_1.BackColor = System.Drawing.SystemColors.Control
		Me._CommandStep_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._CommandStep_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandStep_1.Image = CType(resources.GetObject("_CommandStep_1.Image"), System.Drawing.Image)
		Me._CommandStep_1.Location = New System.Drawing.Point(50, 22)
		Me._CommandStep_1.Name = "_CommandStep_1"
		Me._CommandStep_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CommandStep_1.Size = New System.Drawing.Size(39, 25)
		Me._CommandStep_1.TabIndex = 129
		Me._CommandStep_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me._CommandStep_1.UseVisualStyleBackColor = False
		'
		'_FrameVolt_1
		'
		Me._FrameVolt_1.BackColor = System.Drawing.SystemColors.Control
		Me._FrameVolt_1.Controls.Add(Me._TextCurrentVolt_1)
		Me._FrameVolt_1.Controls.Add(Me._CommandVolt_1)
		Me._FrameVolt_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._FrameVolt_1.Location = New System.Drawing.Point(302, 75)
		Me._FrameVolt_1.Name = "_FrameVolt_1"
        Me._FrameVolt_1.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameVolt_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._FrameVolt_1.Size = New System.Drawing.Size(164, 55)
		Me._FrameVolt_1.TabIndex = 116
		Me._FrameVolt_1.TabStop = False
		Me._FrameVolt_1.Text = "印加電圧"
		'
		'_TextCurrentVolt_1
		'
		Me._TextCurrentVolt_1.AcceptsReturn = True
		Me._TextCurrentVolt_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._TextCurrentVolt_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextCurrentVolt_1.Enabled = False
        Me._TextCurrentVolt_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._TextCurrentVolt_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextCurrentVolt_1.Location = New System.Drawing.Point(8, 21)
		Me._TextCurrentVolt_1.MaxLength = 0
		Me._TextCurrentVolt_1.Name = "_TextCurrentVolt_1"
		Me._TextCurrentVolt_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextCurrentVolt_1.Size = New System.Drawing.Size(106, 20)
		Me._TextCurrentVolt_1.TabIndex = 118
		Me._TextCurrentVolt_1.Text = "1234567890.999"
		Me._TextCurrentVolt_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'_CommandVolt_1
		'
		Me._CommandVolt_1.BackColor = System.Drawing.SystemColors.Control
		Me._CommandVolt_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._CommandVolt_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandVolt_1.Image = CType(resources.GetObject("_CommandVolt_1.Image"), System.Drawing.Image)
		Me._CommandVolt_1.Location = New System.Drawing.Point(120, 15)
		Me._CommandVolt_1.Name = "_CommandVolt_1"
		Me._CommandVolt_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CommandVolt_1.Size = New System.Drawing.Size(34, 31)
		Me._CommandVolt_1.TabIndex = 117
		Me._CommandVolt_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me._CommandVolt_1.UseVisualStyleBackColor = False
		'
		'EndButton
		'
		Me.EndButton.BackColor = System.Drawing.SystemColors.Control
		Me.EndButton.Cursor = System.Windows.Forms.Cursors.Default
		Me.EndButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.EndButton.Location = New System.Drawing.Point(474, 576)
		Me.EndButton.Name = "EndButton"
		Me.EndButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EndButton.Size = New System.Drawing.Size(91, 37)
		Me.EndButton.TabIndex = 0
		Me.EndButton.Text = "終了"
		Me.EndButton.UseVisualStyleBackColor = False
		'
		'LabelErr
		'
		Me.LabelErr.BackColor = System.Drawing.SystemColors.Control
		Me.LabelErr.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelErr.ForeColor = System.Drawing.Color.Red
		Me.LabelErr.Location = New System.Drawing.Point(50, 586)
		Me.LabelErr.Name = "LabelErr"
		Me.LabelErr.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelErr.Size = New System.Drawing.Size(381, 15)
		Me.LabelErr.TabIndex = 137
		Me.LabelErr.Text = "エラー発生のため操作できません。処理を終了してください。"
		Me.LabelErr.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.LabelErr.Visible = False
		'
		'_ComboSpeed_4
		'
		Me._ComboSpeed_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me._ComboSpeed_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._ComboSpeed_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._ComboSpeed_4.ForeColor = System.Drawing.Color.Blue
		Me._ComboSpeed_4.Location = New System.Drawing.Point(48, 21)
		Me._ComboSpeed_4.Name = "_ComboSpeed_4"
		Me._ComboSpeed_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._ComboSpeed_4.Size = New System.Drawing.Size(160, 20)
		Me._ComboSpeed_4.TabIndex = 10
		'
		'_ComboSpeed_5
		'
		Me._ComboSpeed_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me._ComboSpeed_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._ComboSpeed_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._ComboSpeed_5.ForeColor = System.Drawing.Color.Blue
		Me._ComboSpeed_5.Location = New System.Drawing.Point(48, 21)
		Me._ComboSpeed_5.Name = "_ComboSpeed_5"
		Me._ComboSpeed_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._ComboSpeed_5.Size = New System.Drawing.Size(160, 20)
		Me._ComboSpeed_5.TabIndex = 10
		'
		'_ComboSpeed_6
		'
		Me._ComboSpeed_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me._ComboSpeed_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._ComboSpeed_6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._ComboSpeed_6.ForeColor = System.Drawing.Color.Blue
		Me._ComboSpeed_6.Location = New System.Drawing.Point(48, 21)
		Me._ComboSpeed_6.Name = "_ComboSpeed_6"
		Me._ComboSpeed_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._ComboSpeed_6.Size = New System.Drawing.Size(160, 20)
		Me._ComboSpeed_6.TabIndex = 10
		'
		'_ComboSpeed_7
		'
		Me._ComboSpeed_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me._ComboSpeed_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._ComboSpeed_7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._ComboSpeed_7.ForeColor = System.Drawing.Color.Blue
		Me._ComboSpeed_7.Location = New System.Drawing.Point(48, 21)
		Me._ComboSpeed_7.Name = "_ComboSpeed_7"
		Me._ComboSpeed_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._ComboSpeed_7.Size = New System.Drawing.Size(160, 20)
		Me._ComboSpeed_7.TabIndex = 10
		'
		'_Frame2_4
		'
		Me._Frame2_4.BackColor = System.Drawing.SystemColors.Control
		Me._Frame2_4.Controls.Add(Me._TextAxisName_4)
		Me._Frame2_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Frame2_4.Location = New System.Drawing.Point(6, 9)
		Me._Frame2_4.Name = "_Frame2_4"
        Me._Frame2_4.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame2_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame2_4.Size = New System.Drawing.Size(199, 40)
		Me._Frame2_4.TabIndex = 2
		Me._Frame2_4.TabStop = False
		Me._Frame2_4.Text = "軸名"
		'
		'_TextAxisName_4
		'
		Me._TextAxisName_4.AcceptsReturn = True
		Me._TextAxisName_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._TextAxisName_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextAxisName_4.Enabled = False
		Me._TextAxisName_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextAxisName_4.Location = New System.Drawing.Point(6, 15)
		Me._TextAxisName_4.MaxLength = 0
		Me._TextAxisName_4.Name = "_TextAxisName_4"
		Me._TextAxisName_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextAxisName_4.Size = New System.Drawing.Size(187, 19)
		Me._TextAxisName_4.TabIndex = 3
		'
		'_Frame2_5
		'
		Me._Frame2_5.BackColor = System.Drawing.SystemColors.Control
		Me._Frame2_5.Controls.Add(Me._TextAxisName_5)
		Me._Frame2_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Frame2_5.Location = New System.Drawing.Point(6, 9)
		Me._Frame2_5.Name = "_Frame2_5"
        Me._Frame2_5.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame2_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame2_5.Size = New System.Drawing.Size(199, 40)
		Me._Frame2_5.TabIndex = 2
		Me._Frame2_5.TabStop = False
		Me._Frame2_5.Text = "軸名"
		'
		'_TextAxisName_5
		'
		Me._TextAxisName_5.AcceptsReturn = True
		Me._TextAxisName_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._TextAxisName_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextAxisName_5.Enabled = False
		Me._TextAxisName_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextAxisName_5.Location = New System.Drawing.Point(6, 15)
		Me._TextAxisName_5.MaxLength = 0
		Me._TextAxisName_5.Name = "_TextAxisName_5"
		Me._TextAxisName_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextAxisName_5.Size = New System.Drawing.Size(187, 19)
		Me._TextAxisName_5.TabIndex = 3
		'
		'_Frame2_6
		'
		Me._Frame2_6.BackColor = System.Drawing.SystemColors.Control
		Me._Frame2_6.Controls.Add(Me._TextAxisName_6)
		Me._Frame2_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Frame2_6.Location = New System.Drawing.Point(6, 9)
		Me._Frame2_6.Name = "_Frame2_6"
        Me._Frame2_6.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame2_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame2_6.Size = New System.Drawing.Size(199, 40)
		Me._Frame2_6.TabIndex = 2
		Me._Frame2_6.TabStop = False
		Me._Frame2_6.Text = "軸名"
		'
		'_TextAxisName_6
		'
		Me._TextAxisName_6.AcceptsReturn = True
		Me._TextAxisName_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._TextAxisName_6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextAxisName_6.Enabled = False
		Me._TextAxisName_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextAxisName_6.Location = New System.Drawing.Point(6, 15)
		Me._TextAxisName_6.MaxLength = 0
		Me._TextAxisName_6.Name = "_TextAxisName_6"
		Me._TextAxisName_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextAxisName_6.Size = New System.Drawing.Size(187, 19)
		Me._TextAxisName_6.TabIndex = 3
		'
		'_Frame2_7
		'
		Me._Frame2_7.BackColor = System.Drawing.SystemColors.Control
		Me._Frame2_7.Controls.Add(Me._TextAxisName_7)
		Me._Frame2_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Frame2_7.Location = New System.Drawing.Point(6, 9)
		Me._Frame2_7.Name = "_Frame2_7"
        Me._Frame2_7.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame2_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame2_7.Size = New System.Drawing.Size(199, 40)
		Me._Frame2_7.TabIndex = 2
		Me._Frame2_7.TabStop = False
		Me._Frame2_7.Text = "軸名"
		'
		'_TextAxisName_7
		'
		Me._TextAxisName_7.AcceptsReturn = True
		Me._TextAxisName_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._TextAxisName_7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextAxisName_7.Enabled = False
		Me._TextAxisName_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextAxisName_7.Location = New System.Drawing.Point(6, 15)
		Me._TextAxisName_7.MaxLength = 0
		Me._TextAxisName_7.Name = "_TextAxisName_7"
		Me._TextAxisName_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextAxisName_7.Size = New System.Drawing.Size(187, 19)
		Me._TextAxisName_7.TabIndex = 3
		'
		'_Frame3_4
		'
		Me._Frame3_4.BackColor = System.Drawing.SystemColors.Control
		Me._Frame3_4.Controls.Add(Me._TextCurrentPos_4)
		Me._Frame3_4.Controls.Add(Me._LabelUnit_4)
		Me._Frame3_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Frame3_4.Location = New System.Drawing.Point(6, 51)
		Me._Frame3_4.Name = "_Frame3_4"
        Me._Frame3_4.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame3_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame3_4.Size = New System.Drawing.Size(154, 40)
		Me._Frame3_4.TabIndex = 4
		Me._Frame3_4.TabStop = False
		Me._Frame3_4.Text = "現在位置"
		'
		'_TextCurrentPos_4
		'
        Me._TextCurrentPos_4.AcceptsReturn = True
        Me._TextCurrentPos_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._TextCurrentPos_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextCurrentPos_4.Enabled = False
        Me._TextCurrentPos_4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._TextCurrentPos_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextCurrentPos_4.Location = New System.Drawing.Point(6, 15)
		Me._TextCurrentPos_4.MaxLength = 0
		Me._TextCurrentPos_4.Name = "_TextCurrentPos_4"
		Me._TextCurrentPos_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextCurrentPos_4.Size = New System.Drawing.Size(103, 20)
		Me._TextCurrentPos_4.TabIndex = 5
		Me._TextCurrentPos_4.Text = "0"
		Me._TextCurrentPos_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'_LabelUnit_4
		'
		Me._LabelUnit_4.BackColor = System.Drawing.SystemColors.Control
		Me._LabelUnit_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelUnit_4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._LabelUnit_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LabelUnit_4.Location = New System.Drawing.Point(108, 18)
		Me._LabelUnit_4.Name = "_LabelUnit_4"
		Me._LabelUnit_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LabelUnit_4.Size = New System.Drawing.Size(45, 17)
		Me._LabelUnit_4.TabIndex = 22
		Me._LabelUnit_4.Text = "パルス"
		'
		'_Frame3_5
		'
		Me._Frame3_5.BackColor = System.Drawing.SystemColors.Control
		Me._Frame3_5.Controls.Add(Me._TextCurrentPos_5)
		Me._Frame3_5.Controls.Add(Me._LabelUnit_5)
		Me._Frame3_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Frame3_5.Location = New System.Drawing.Point(6, 51)
		Me._Frame3_5.Name = "_Frame3_5"
        Me._Frame3_5.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame3_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame3_5.Size = New System.Drawing.Size(154, 40)
		Me._Frame3_5.TabIndex = 4
		Me._Frame3_5.TabStop = False
		Me._Frame3_5.Text = "現在位置"
		'
		'_TextCurrentPos_5
		'
        Me._TextCurrentPos_5.AcceptsReturn = True
        Me._TextCurrentPos_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._TextCurrentPos_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextCurrentPos_5.Enabled = False
        Me._TextCurrentPos_5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._TextCurrentPos_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextCurrentPos_5.Location = New System.Drawing.Point(6, 15)
		Me._TextCurrentPos_5.MaxLength = 0
		Me._TextCurrentPos_5.Name = "_TextCurrentPos_5"
		Me._TextCurrentPos_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextCurrentPos_5.Size = New System.Drawing.Size(103, 20)
		Me._TextCurrentPos_5.TabIndex = 5
		Me._TextCurrentPos_5.Text = "0"
		Me._TextCurrentPos_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'_LabelUnit_5
		'
		Me._LabelUnit_5.BackColor = System.Drawing.SystemColors.Control
		Me._LabelUnit_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelUnit_5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._LabelUnit_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LabelUnit_5.Location = New System.Drawing.Point(108, 18)
		Me._LabelUnit_5.Name = "_LabelUnit_5"
		Me._LabelUnit_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LabelUnit_5.Size = New System.Drawing.Size(45, 17)
		Me._LabelUnit_5.TabIndex = 22
		Me._LabelUnit_5.Text = "パルス"
		'
		'_Frame3_6
		'
		Me._Frame3_6.BackColor = System.Drawing.SystemColors.Control
		Me._Frame3_6.Controls.Add(Me._TextCurrentPos_6)
		Me._Frame3_6.Controls.Add(Me._LabelUnit_6)
		Me._Frame3_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Frame3_6.Location = New System.Drawing.Point(6, 51)
		Me._Frame3_6.Name = "_Frame3_6"
        Me._Frame3_6.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame3_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame3_6.Size = New System.Drawing.Size(154, 40)
		Me._Frame3_6.TabIndex = 4
		Me._Frame3_6.TabStop = False
		Me._Frame3_6.Text = "現在位置"
		'
		'_TextCurrentPos_6
		'
        Me._TextCurrentPos_6.AcceptsReturn = True
        Me._TextCurrentPos_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._TextCurrentPos_6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextCurrentPos_6.Enabled = False
        Me._TextCurrentPos_6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._TextCurrentPos_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextCurrentPos_6.Location = New System.Drawing.Point(6, 15)
		Me._TextCurrentPos_6.MaxLength = 0
		Me._TextCurrentPos_6.Name = "_TextCurrentPos_6"
		Me._TextCurrentPos_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextCurrentPos_6.Size = New System.Drawing.Size(103, 20)
		Me._TextCurrentPos_6.TabIndex = 5
		Me._TextCurrentPos_6.Text = "0"
		Me._TextCurrentPos_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'_LabelUnit_6
		'
		Me._LabelUnit_6.BackColor = System.Drawing.SystemColors.Control
		Me._LabelUnit_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelUnit_6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._LabelUnit_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LabelUnit_6.Location = New System.Drawing.Point(108, 18)
		Me._LabelUnit_6.Name = "_LabelUnit_6"
		Me._LabelUnit_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LabelUnit_6.Size = New System.Drawing.Size(45, 17)
		Me._LabelUnit_6.TabIndex = 22
		Me._LabelUnit_6.Text = "パルス"
		'
		'_Frame3_7
		'
		Me._Frame3_7.BackColor = System.Drawing.SystemColors.Control
		Me._Frame3_7.Controls.Add(Me._TextCurrentPos_7)
		Me._Frame3_7.Controls.Add(Me._LabelUnit_7)
		Me._Frame3_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Frame3_7.Location = New System.Drawing.Point(6, 51)
		Me._Frame3_7.Name = "_Frame3_7"
        Me._Frame3_7.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame3_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame3_7.Size = New System.Drawing.Size(154, 40)
		Me._Frame3_7.TabIndex = 4
		Me._Frame3_7.TabStop = False
		Me._Frame3_7.Text = "現在位置"
		'
		'_TextCurrentPos_7
		'
        Me._TextCurrentPos_7.AcceptsReturn = True
        Me._TextCurrentPos_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._TextCurrentPos_7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextCurrentPos_7.Enabled = False
        Me._TextCurrentPos_7.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._TextCurrentPos_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextCurrentPos_7.Location = New System.Drawing.Point(6, 15)
		Me._TextCurrentPos_7.MaxLength = 0
		Me._TextCurrentPos_7.Name = "_TextCurrentPos_7"
		Me._TextCurrentPos_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextCurrentPos_7.Size = New System.Drawing.Size(103, 20)
		Me._TextCurrentPos_7.TabIndex = 5
		Me._TextCurrentPos_7.Text = "0"
		Me._TextCurrentPos_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'_LabelUnit_7
		'
		Me._LabelUnit_7.BackColor = System.Drawing.SystemColors.Control
		Me._LabelUnit_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelUnit_7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._LabelUnit_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LabelUnit_7.Location = New System.Drawing.Point(108, 18)
		Me._LabelUnit_7.Name = "_LabelUnit_7"
		Me._LabelUnit_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LabelUnit_7.Size = New System.Drawing.Size(45, 17)
		Me._LabelUnit_7.TabIndex = 22
		Me._LabelUnit_7.Text = "パルス"
		'
		'_Frame4_4
		'
		Me._Frame4_4.BackColor = System.Drawing.SystemColors.Control
		Me._Frame4_4.Controls.Add(Me._TextPulse_4)
		Me._Frame4_4.Controls.Add(Me._pFFButton_4)
		Me._Frame4_4.Controls.Add(Me._pRRButton_4)
		Me._Frame4_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Frame4_4.Location = New System.Drawing.Point(156, 9)
		Me._Frame4_4.Name = "_Frame4_4"
        Me._Frame4_4.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame4_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame4_4.Size = New System.Drawing.Size(190, 49)
		Me._Frame4_4.TabIndex = 12
		Me._Frame4_4.TabStop = False
		Me._Frame4_4.Text = "移動量"
		'
		'_TextPulse_4
		'
		Me._TextPulse_4.AcceptsReturn = True
		Me._TextPulse_4.BackColor = System.Drawing.SystemColors.Window
		Me._TextPulse_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextPulse_4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._TextPulse_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextPulse_4.Location = New System.Drawing.Point(39, 18)
		Me._TextPulse_4.MaxLength = 0
		Me._TextPulse_4.Name = "_TextPulse_4"
		Me._TextPulse_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextPulse_4.Size = New System.Drawing.Size(109, 20)
		Me._TextPulse_4.TabIndex = 15
		Me._TextPulse_4.Text = "1000"
		Me._TextPulse_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'_pFFButton_4
		'
		Me._pFFButton_4.BackColor = System.Drawing.SystemColors.Control
		Me._pFFButton_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._pFFButton_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pFFButton_4.Image = CType(resources.GetObject("_pFFButton_4.Image"), System.Drawing.Image)
		Me._pFFButton_4.Location = New System.Drawing.Point(6, 15)
		Me._pFFButton_4.Name = "_pFFButton_4"
		Me._pFFButton_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._pFFButton_4.Size = New System.Drawing.Size(31, 28)
		Me._pFFButton_4.TabIndex = 14
		Me._pFFButton_4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me._pFFButton_4.UseVisualStyleBackColor = False
		'
		'_pRRButton_4
		'
		Me._pRRButton_4.BackColor = System.Drawing.SystemColors.Control
		Me._pRRButton_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._pRRButton_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pRRButton_4.Image = CType(resources.GetObject("_pRRButton_4.Image"), System.Drawing.Image)
		Me._pRRButton_4.Location = New System.Drawing.Point(154, 15)
		Me._pRRButton_4.Name = "_pRRButton_4"
		Me._pRRButton_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._pRRButton_4.Size = New System.Drawing.Size(31, 28)
		Me._pRRButton_4.TabIndex = 13
		Me._pRRButton_4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me._pRRButton_4.UseVisualStyleBackColor = False
		'
		'_Frame4_5
		'
		Me._Frame4_5.BackColor = System.Drawing.SystemColors.Control
		Me._Frame4_5.Controls.Add(Me._TextPulse_5)
		Me._Frame4_5.Controls.Add(Me._pFFButton_5)
		Me._Frame4_5.Controls.Add(Me._pRRButton_5)
		Me._Frame4_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Frame4_5.Location = New System.Drawing.Point(156, 9)
		Me._Frame4_5.Name = "_Frame4_5"
        Me._Frame4_5.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame4_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame4_5.Size = New System.Drawing.Size(190, 49)
		Me._Frame4_5.TabIndex = 12
		Me._Frame4_5.TabStop = False
		Me._Frame4_5.Text = "移動量"
		'
		'_TextPulse_5
		'
		Me._TextPulse_5.AcceptsReturn = True
		Me._TextPulse_5.BackColor = System.Drawing.SystemColors.Window
		Me._TextPulse_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextPulse_5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._TextPulse_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextPulse_5.Location = New System.Drawing.Point(39, 18)
		Me._TextPulse_5.MaxLength = 0
		Me._TextPulse_5.Name = "_TextPulse_5"
		Me._TextPulse_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextPulse_5.Size = New System.Drawing.Size(109, 20)
		Me._TextPulse_5.TabIndex = 15
		Me._TextPulse_5.Text = "1000"
		Me._TextPulse_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'_pFFButton_5
		'
		Me._pFFButton_5.BackColor = System.Drawing.SystemColors.Control
		Me._pFFButton_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._pFFButton_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pFFButton_5.Image = CType(resources.GetObject("_pFFButton_5.Image"), System.Drawing.Image)
		Me._pFFButton_5.Location = New System.Drawing.Point(6, 15)
    End Sub
#End Region 
End Class
