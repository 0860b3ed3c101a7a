Partial Class AxisCtlForm
    Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AxisCtlForm))
        Me._pFFButton_5.Name = "_pFFButton_5"
        Me._pFFButton_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._pFFButton_5.Size = New System.Drawing.Size(31, 28)
        Me._pFFButton_5.TabIndex = 14
        Me._pFFButton_5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._pFFButton_5.UseVisualStyleBackColor = False
        Me._pRRButton_5.BackColor = System.Drawing.SystemColors.Control
        Me._pRRButton_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._pRRButton_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pRRButton_5.Image = CType(resources.GetObject("_pRRButton_5.Image"), System.Drawing.Image)
        Me._pRRButton_5.Location = New System.Drawing.Point(154, 15)
        Me._pRRButton_5.Name = "_pRRButton_5"
        Me._pRRButton_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._pRRButton_5.Size = New System.Drawing.Size(31, 28)
        Me._pRRButton_5.TabIndex = 13
        Me._pRRButton_5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._pRRButton_5.UseVisualStyleBackColor = False
        Me._Frame4_6.BackColor = System.Drawing.SystemColors.Control
        Me._Frame4_6.Controls.Add(_TextPulse_6)
        Me._Frame4_6.Controls.Add(_pFFButton_6)
        Me._Frame4_6.Controls.Add(_pRRButton_6)
        Me._Frame4_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame4_6.Location = New System.Drawing.Point(156, 9)
        Me._Frame4_6.Name = "_Frame4_6"
        Me._Frame4_6.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame4_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame4_6.Size = New System.Drawing.Size(190, 49)
        Me._Frame4_6.TabIndex = 12
        Me._Frame4_6.TabStop = False
        Me._Frame4_6.Text = "移動量"
        _TextPulse_6.AcceptsReturn = True
        _TextPulse_6.BackColor = System.Drawing.SystemColors.Window
        _TextPulse_6.Cursor = System.Windows.Forms.Cursors.IBeam
        _TextPulse_6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        _TextPulse_6.ForeColor = System.Drawing.SystemColors.WindowText
        _TextPulse_6.Location = New System.Drawing.Point(39, 18)
        _TextPulse_6.MaxLength = 0
        _TextPulse_6.Name = "_TextPulse_6"
        _TextPulse_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        _TextPulse_6.Size = New System.Drawing.Size(109, 20)
        _TextPulse_6.TabIndex = 15
        _TextPulse_6.Text = "1000"
        _TextPulse_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        _pFFButton_6.BackColor = System.Drawing.SystemColors.Control
        _pFFButton_6.Cursor = System.Windows.Forms.Cursors.Default
        _pFFButton_6.ForeColor = System.Drawing.SystemColors.ControlText
        _pFFButton_6.Image = CType(resources.GetObject("_pFFButton_6.Image"), System.Drawing.Image)
        _pFFButton_6.Location = New System.Drawing.Point(6, 15)
        _pFFButton_6.Name = "_pFFButton_6"
        _pFFButton_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        _pFFButton_6.Size = New System.Drawing.Size(31, 28)
        _pFFButton_6.TabIndex = 14
        _pFFButton_6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        _pFFButton_6.UseVisualStyleBackColor = False
        _pRRButton_6.BackColor = System.Drawing.SystemColors.Control
        _pRRButton_6.Cursor = System.Windows.Forms.Cursors.Default
        _pRRButton_6.ForeColor = System.Drawing.SystemColors.ControlText
        _pRRButton_6.Image = CType(resources.GetObject("_pRRButton_6.Image"), System.Drawing.Image)
        _pRRButton_6.Location = New System.Drawing.Point(154, 15)
        _pRRButton_6.Name = "_pRRButton_6"
        _pRRButton_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        _pRRButton_6.Size = New System.Drawing.Size(31, 28)
        _pRRButton_6.TabIndex = 13
        _pRRButton_6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        _pRRButton_6.UseVisualStyleBackColor = False
        Me._Frame4_7.BackColor = System.Drawing.SystemColors.Control
        Me._Frame4_7.Controls.Add(_TextPulse_7)
        Me._Frame4_7.Controls.Add(_pFFButton_7)
        Me._Frame4_7.Controls.Add(_pRRButton_7)
        Me._Frame4_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame4_7.Location = New System.Drawing.Point(156, 9)
        Me._Frame4_7.Name = "_Frame4_7"
        Me._Frame4_7.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame4_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame4_7.Size = New System.Drawing.Size(190, 49)
        Me._Frame4_7.TabIndex = 12
        Me._Frame4_7.TabStop = False
        Me._Frame4_7.Text = "移動量"
        _TextPulse_7.AcceptsReturn = True
        _TextPulse_7.BackColor = System.Drawing.SystemColors.Window
        _TextPulse_7.Cursor = System.Windows.Forms.Cursors.IBeam
        _TextPulse_7.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        _TextPulse_7.ForeColor = System.Drawing.SystemColors.WindowText
        _TextPulse_7.Location = New System.Drawing.Point(39, 18)
        _TextPulse_7.MaxLength = 0
        _TextPulse_7.Name = "_TextPulse_7"
        _TextPulse_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        _TextPulse_7.Size = New System.Drawing.Size(109, 20)
        _TextPulse_7.TabIndex = 15
        _TextPulse_7.Text = "1000"
        _TextPulse_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        _pFFButton_7.BackColor = System.Drawing.SystemColors.Control
        _pFFButton_7.Cursor = System.Windows.Forms.Cursors.Default
        _pFFButton_7.ForeColor = System.Drawing.SystemColors.ControlText
        _pFFButton_7.Image = CType(resources.GetObject("_pFFButton_7.Image"), System.Drawing.Image)
        _pFFButton_7.Location = New System.Drawing.Point(6, 15)
        _pFFButton_7.Name = "_pFFButton_7"
        _pFFButton_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        _pFFButton_7.Size = New System.Drawing.Size(31, 28)
        _pFFButton_7.TabIndex = 14
        _pFFButton_7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        _pFFButton_7.UseVisualStyleBackColor = False
        _pRRButton_7.BackColor = System.Drawing.SystemColors.Control
        _pRRButton_7.Cursor = System.Windows.Forms.Cursors.Default
        _pRRButton_7.ForeColor = System.Drawing.SystemColors.ControlText
        _pRRButton_7.Image = CType(resources.GetObject("_pRRButton_7.Image"), System.Drawing.Image)
        _pRRButton_7.Location = New System.Drawing.Point(154, 15)
        _pRRButton_7.Name = "_pRRButton_7"
        _pRRButton_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        _pRRButton_7.Size = New System.Drawing.Size(31, 28)
        _pRRButton_7.TabIndex = 13
        _pRRButton_7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        _pRRButton_7.UseVisualStyleBackColor = False
        Me._Frame5_4.BackColor = System.Drawing.SystemColors.Control
        Me._Frame5_4.Controls.Add(_TextSpeed_4)
        Me._Frame5_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame5_4.Location = New System.Drawing.Point(6, 15)
        Me._Frame5_4.Name = "_Frame5_4"
        Me._Frame5_4.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame5_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame5_4.Size = New System.Drawing.Size(148, 43)
        Me._Frame5_4.TabIndex = 16
        Me._Frame5_4.TabStop = False
        Me._Frame5_4.Text = "速度"
        _TextSpeed_4.AcceptsReturn = True
        _TextSpeed_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        _TextSpeed_4.Cursor = System.Windows.Forms.Cursors.IBeam
        _TextSpeed_4.Enabled = False
        _TextSpeed_4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        _TextSpeed_4.ForeColor = System.Drawing.Color.Black
        _TextSpeed_4.Location = New System.Drawing.Point(6, 15)
        _TextSpeed_4.MaxLength = 0
        _TextSpeed_4.Name = "_TextSpeed_4"
        _TextSpeed_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        _TextSpeed_4.Size = New System.Drawing.Size(136, 20)
        _TextSpeed_4.TabIndex = 17
        _TextSpeed_4.Text = "-"
        _TextSpeed_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._Frame5_5.BackColor = System.Drawing.SystemColors.Control
        Me._Frame5_5.Controls.Add(_TextSpeed_5)
        Me._Frame5_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame5_5.Location = New System.Drawing.Point(6, 15)
        Me._Frame5_5.Name = "_Frame5_5"
        Me._Frame5_5.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame5_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame5_5.Size = New System.Drawing.Size(148, 43)
        Me._Frame5_5.TabIndex = 16
        Me._Frame5_5.TabStop = False
        Me._Frame5_5.Text = "速度"
        _TextSpeed_5.AcceptsReturn = True
        _TextSpeed_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        _TextSpeed_5.Cursor = System.Windows.Forms.Cursors.IBeam
        _TextSpeed_5.Enabled = False
        _TextSpeed_5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        _TextSpeed_5.ForeColor = System.Drawing.Color.Black
        _TextSpeed_5.Location = New System.Drawing.Point(6, 15)
        _TextSpeed_5.MaxLength = 0
        _TextSpeed_5.Name = "_TextSpeed_5"
        _TextSpeed_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        _TextSpeed_5.Size = New System.Drawing.Size(136, 20)
        _TextSpeed_5.TabIndex = 17
        _TextSpeed_5.Text = "-"
        _TextSpeed_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._Frame5_6.BackColor = System.Drawing.SystemColors.Control
        Me._Frame5_6.Controls.Add(_TextSpeed_6)
        Me._Frame5_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame5_6.Location = New System.Drawing.Point(6, 15)
        Me._Frame5_6.Name = "_Frame5_6"
        Me._Frame5_6.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame5_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame5_6.Size = New System.Drawing.Size(148, 43)
        Me._Frame5_6.TabIndex = 16
        Me._Frame5_6.TabStop = False
        Me._Frame5_6.Text = "速度"
        _TextSpeed_6.AcceptsReturn = True
        _TextSpeed_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        _TextSpeed_6.Cursor = System.Windows.Forms.Cursors.IBeam
        _TextSpeed_6.Enabled = False
        _TextSpeed_6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        _TextSpeed_6.ForeColor = System.Drawing.Color.Black
        _TextSpeed_6.Location = New System.Drawing.Point(6, 15)
        _TextSpeed_6.MaxLength = 0
        _TextSpeed_6.Name = "_TextSpeed_6"
        _TextSpeed_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        _TextSpeed_6.Size = New System.Drawing.Size(136, 20)
        _TextSpeed_6.TabIndex = 17
        _TextSpeed_6.Text = "-"
        _TextSpeed_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._Frame5_7.BackColor = System.Drawing.SystemColors.Control
        Me._Frame5_7.Controls.Add(_TextSpeed_7)
        Me._Frame5_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame5_7.Location = New System.Drawing.Point(6, 15)
        Me._Frame5_7.Name = "_Frame5_7"
        Me._Frame5_7.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame5_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame5_7.Size = New System.Drawing.Size(148, 43)
        Me._Frame5_7.TabIndex = 16
        Me._Frame5_7.TabStop = False
        Me._Frame5_7.Text = "速度"
        _TextSpeed_7.AcceptsReturn = True
        _TextSpeed_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        _TextSpeed_7.Cursor = System.Windows.Forms.Cursors.IBeam
        _TextSpeed_7.Enabled = False
        _TextSpeed_7.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        _TextSpeed_7.ForeColor = System.Drawing.Color.Black
        _TextSpeed_7.Location = New System.Drawing.Point(6, 15)
        _TextSpeed_7.MaxLength = 0
        _TextSpeed_7.Name = "_TextSpeed_7"
        _TextSpeed_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        _TextSpeed_7.Size = New System.Drawing.Size(136, 20)
        _TextSpeed_7.TabIndex = 17
        _TextSpeed_7.Text = "-"
        _TextSpeed_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._Frame6_4.BackColor = System.Drawing.SystemColors.Control
        Me._Frame6_4.Controls.Add(Me._mRRButton_4)
        Me._Frame6_4.Controls.Add(Me._mFFButton_4)
        Me._Frame6_4.Controls.Add(Me._ComboSpeed_4)
        Me._Frame6_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame6_4.Location = New System.Drawing.Point(210, 75)
        Me._Frame6_4.Name = "_Frame6_4"
        Me._Frame6_4.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame6_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame6_4.Size = New System.Drawing.Size(256, 55)
        Me._Frame6_4.TabIndex = 9
        Me._Frame6_4.TabStop = False
        Me._Frame6_4.Text = "ﾏﾆｭｱﾙ移動"
        Me._mRRButton_4.BackColor = System.Drawing.SystemColors.Control
        Me._mRRButton_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._mRRButton_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._mRRButton_4.Image = CType(resources.GetObject("_mRRButton_4.Image"), System.Drawing.Image)
        Me._mRRButton_4.Location = New System.Drawing.Point(216, 15)
        Me._mRRButton_4.Name = "_mRRButton_4"
        Me._mRRButton_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mRRButton_4.Size = New System.Drawing.Size(34, 31)
        Me._mRRButton_4.TabIndex = 19
        Me._mRRButton_4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._mRRButton_4.UseVisualStyleBackColor = False
        Me._mFFButton_4.BackColor = System.Drawing.SystemColors.Control
        Me._mFFButton_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._mFFButton_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._mFFButton_4.Image = CType(resources.GetObject("_mFFButton_4.Image"), System.Drawing.Image)
        Me._mFFButton_4.Location = New System.Drawing.Point(6, 15)
        Me._mFFButton_4.Name = "_mFFButton_4"
        Me._mFFButton_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mFFButton_4.Size = New System.Drawing.Size(34, 31)
        Me._mFFButton_4.TabIndex = 18
        Me._mFFButton_4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._mFFButton_4.UseVisualStyleBackColor = False
        Me._Frame6_5.BackColor = System.Drawing.SystemColors.Control
        Me._Frame6_5.Controls.Add(Me._mRRButton_5)
        Me._Frame6_5.Controls.Add(Me._mFFButton_5)
        Me._Frame6_5.Controls.Add(Me._ComboSpeed_5)
        Me._Frame6_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame6_5.Location = New System.Drawing.Point(210, 75)
        Me._Frame6_5.Name = "_Frame6_5"
        Me._Frame6_5.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame6_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame6_5.Size = New System.Drawing.Size(256, 55)
        Me._Frame6_5.TabIndex = 9
        Me._Frame6_5.TabStop = False
        Me._Frame6_5.Text = "ﾏﾆｭｱﾙ移動"
        Me._mRRButton_5.BackColor = System.Drawing.SystemColors.Control
        Me._mRRButton_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._mRRButton_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._mRRButton_5.Image = CType(resources.GetObject("_mRRButton_5.Image"), System.Drawing.Image)
        Me._mRRButton_5.Location = New System.Drawing.Point(216, 15)
        Me._mRRButton_5.Name = "_mRRButton_5"
        Me._mRRButton_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mRRButton_5.Size = New System.Drawing.Size(34, 31)
        Me._mRRButton_5.TabIndex = 19
        Me._mRRButton_5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._mRRButton_5.UseVisualStyleBackColor = False
        Me._mFFButton_5.BackColor = System.Drawing.SystemColors.Control
        Me._mFFButton_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._mFFButton_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._mFFButton_5.Image = CType(resources.GetObject("_mFFButton_5.Image"), System.Drawing.Image)
        Me._mFFButton_5.Location = New System.Drawing.Point(6, 15)
        Me._mFFButton_5.Name = "_mFFButton_5"
        Me._mFFButton_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mFFButton_5.Size = New System.Drawing.Size(34, 31)
        Me._mFFButton_5.TabIndex = 18
        Me._mFFButton_5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._mFFButton_5.UseVisualStyleBackColor = False
        Me._Frame6_6.BackColor = System.Drawing.SystemColors.Control
        Me._Frame6_6.Controls.Add(Me._mRRButton_6)
        Me._Frame6_6.Controls.Add(Me._mFFButton_6)
        Me._Frame6_6.Controls.Add(Me._ComboSpeed_6)
        Me._Frame6_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame6_6.Location = New System.Drawing.Point(210, 75)
        Me._Frame6_6.Name = "_Frame6_6"
        Me._Frame6_6.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame6_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame6_6.Size = New System.Drawing.Size(256, 55)
        Me._Frame6_6.TabIndex = 9
        Me._Frame6_6.TabStop = False
        Me._Frame6_6.Text = "ﾏﾆｭｱﾙ移動"
        Me._mRRButton_6.BackColor = System.Drawing.SystemColors.Control
        Me._mRRButton_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._mRRButton_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._mRRButton_6.Image = CType(resources.GetObject("_mRRButton_6.Image"), System.Drawing.Image)
        Me._mRRButton_6.Location = New System.Drawing.Point(216, 15)
        Me._mRRButton_6.Name = "_mRRButton_6"
        Me._mRRButton_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mRRButton_6.Size = New System.Drawing.Size(34, 31)
        Me._mRRButton_6.TabIndex = 19
        Me._mRRButton_6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._mRRButton_6.UseVisualStyleBackColor = False
        Me._mFFButton_6.BackColor = System.Drawing.SystemColors.Control
        Me._mFFButton_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._mFFButton_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._mFFButton_6.Image = CType(resources.GetObject("_mFFButton_6.Image"), System.Drawing.Image)
        Me._mFFButton_6.Location = New System.Drawing.Point(6, 15)
        Me._mFFButton_6.Name = "_mFFButton_6"
        Me._mFFButton_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mFFButton_6.Size = New System.Drawing.Size(34, 31)
        Me._mFFButton_6.TabIndex = 18
        Me._mFFButton_6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._mFFButton_6.UseVisualStyleBackColor = False
        Me._Frame6_7.BackColor = System.Drawing.SystemColors.Control
        Me._Frame6_7.Controls.Add(Me._mRRButton_7)
        Me._Frame6_7.Controls.Add(Me._mFFButton_7)
        Me._Frame6_7.Controls.Add(Me._ComboSpeed_7)
        Me._Frame6_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame6_7.Location = New System.Drawing.Point(210, 75)
        Me._Frame6_7.Name = "_Frame6_7"
        Me._Frame6_7.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame6_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame6_7.Size = New System.Drawing.Size(256, 55)
        Me._Frame6_7.TabIndex = 9
        Me._Frame6_7.TabStop = False
        Me._Frame6_7.Text = "ﾏﾆｭｱﾙ移動"
        Me._mRRButton_7.BackColor = System.Drawing.SystemColors.Control
        Me._mRRButton_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._mRRButton_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._mRRButton_7.Image = CType(resources.GetObject("_mRRButton_7.Image"), System.Drawing.Image)
        Me._mRRButton_7.Location = New System.Drawing.Point(216, 15)
        Me._mRRButton_7.Name = "_mRRButton_7"
        Me._mRRButton_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mRRButton_7.Size = New System.Drawing.Size(34, 31)
        Me._mRRButton_7.TabIndex = 19
        Me._mRRButton_7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._mRRButton_7.UseVisualStyleBackColor = False
        Me._mFFButton_7.BackColor = System.Drawing.SystemColors.Control
        Me._mFFButton_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._mFFButton_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._mFFButton_7.Image = CType(resources.GetObject("_mFFButton_7.Image"), System.Drawing.Image)
        Me._mFFButton_7.Location = New System.Drawing.Point(6, 15)
        Me._mFFButton_7.Name = "_mFFButton_7"
        Me._mFFButton_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mFFButton_7.Size = New System.Drawing.Size(34, 31)
        Me._mFFButton_7.TabIndex = 18
        Me._mFFButton_7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._mFFButton_7.UseVisualStyleBackColor = False
        Me._Frame7_4.BackColor = System.Drawing.SystemColors.Control
        Me._Frame7_4.Controls.Add(Me._Frame5_4)
        Me._Frame7_4.Controls.Add(Me._Frame4_4)
        Me._Frame7_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame7_4.Location = New System.Drawing.Point(210, 9)
        Me._Frame7_4.Name = "_Frame7_4"
        Me._Frame7_4.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame7_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame7_4.Size = New System.Drawing.Size(352, 64)
        Me._Frame7_4.TabIndex = 11
        Me._Frame7_4.TabStop = False
        Me._Frame7_4.Text = "指定量移動"
        Me._Frame7_5.BackColor = System.Drawing.SystemColors.Control
        Me._Frame7_5.Controls.Add(Me._Frame5_5)
        Me._Frame7_5.Controls.Add(Me._Frame4_5)
        Me._Frame7_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame7_5.Location = New System.Drawing.Point(210, 9)
        Me._Frame7_5.Name = "_Frame7_5"
        Me._Frame7_5.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame7_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame7_5.Size = New System.Drawing.Size(352, 64)
        Me._Frame7_5.TabIndex = 11
        Me._Frame7_5.TabStop = False
        Me._Frame7_5.Text = "指定量移動"
        Me._Frame7_6.BackColor = System.Drawing.SystemColors.Control
        Me._Frame7_6.Controls.Add(Me._Frame5_6)
        Me._Frame7_6.Controls.Add(Me._Frame4_6)
        Me._Frame7_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame7_6.Location = New System.Drawing.Point(210, 9)
        Me._Frame7_6.Name = "_Frame7_6"
        Me._Frame7_6.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame7_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame7_6.Size = New System.Drawing.Size(352, 64)
        Me._Frame7_6.TabIndex = 11
        Me._Frame7_6.TabStop = False
        Me._Frame7_6.Text = "指定量移動"
        Me._Frame7_7.BackColor = System.Drawing.SystemColors.Control
        Me._Frame7_7.Controls.Add(Me._Frame5_7)
        Me._Frame7_7.Controls.Add(Me._Frame4_7)
        Me._Frame7_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame7_7.Location = New System.Drawing.Point(210, 9)
        Me._Frame7_7.Name = "_Frame7_7"
        Me._Frame7_7.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame7_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame7_7.Size = New System.Drawing.Size(352, 64)
        Me._Frame7_7.TabIndex = 11
        Me._Frame7_7.TabStop = False
        Me._Frame7_7.Text = "指定量移動"
        Me._Frame8_4.BackColor = System.Drawing.SystemColors.Control
        Me._Frame8_4.Controls.Add(Me._JOGnOption_4)
        Me._Frame8_4.Controls.Add(Me._JOGButton_4)
        Me._Frame8_4.Controls.Add(Me._JOGpOption_4)
        Me._Frame8_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame8_4.Location = New System.Drawing.Point(6, 93)
        Me._Frame8_4.Name = "_Frame8_4"
        Me._Frame8_4.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame8_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame8_4.Size = New System.Drawing.Size(154, 37)
        Me._Frame8_4.TabIndex = 20
        Me._Frame8_4.TabStop = False
        Me._Frame8_4.Text = "JOG"
        Me._JOGnOption_4.BackColor = System.Drawing.SystemColors.Control
        Me._JOGnOption_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._JOGnOption_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._JOGnOption_4.Location = New System.Drawing.Point(75, 15)
        Me._JOGnOption_4.Name = "_JOGnOption_4"
        Me._JOGnOption_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._JOGnOption_4.Size = New System.Drawing.Size(28, 16)
        Me._JOGnOption_4.TabIndex = 24
        Me._JOGnOption_4.TabStop = True
        Me._JOGnOption_4.Text = "-"
        Me._JOGnOption_4.UseVisualStyleBackColor = False
        Me._JOGButton_4.BackColor = System.Drawing.SystemColors.Control
        Me._JOGButton_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._JOGButton_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._JOGButton_4.Image = CType(resources.GetObject("_JOGButton_4.Image"), System.Drawing.Image)
        Me._JOGButton_4.Location = New System.Drawing.Point(117, 12)
        Me._JOGButton_4.Name = "_JOGButton_4"
        Me._JOGButton_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._JOGButton_4.Size = New System.Drawing.Size(22, 22)
        Me._JOGButton_4.TabIndex = 23
        Me._JOGButton_4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._JOGButton_4.UseVisualStyleBackColor = False
        Me._JOGpOption_4.BackColor = System.Drawing.SystemColors.Control
        Me._JOGpOption_4.Checked = True
        Me._JOGpOption_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._JOGpOption_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._JOGpOption_4.Location = New System.Drawing.Point(33, 15)
        Me._JOGpOption_4.Name = "_JOGpOption_4"
        Me._JOGpOption_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._JOGpOption_4.Size = New System.Drawing.Size(28, 16)
        Me._JOGpOption_4.TabIndex = 21
        Me._JOGpOption_4.TabStop = True
        Me._JOGpOption_4.Text = "+"
        Me._JOGpOption_4.UseVisualStyleBackColor = False
        Me._Frame8_5.BackColor = System.Drawing.SystemColors.Control
        Me._Frame8_5.Controls.Add(Me._JOGnOption_5)
        Me._Frame8_5.Controls.Add(Me._JOGButton_5)
        Me._Frame8_5.Controls.Add(Me._JOGpOption_5)
        Me._Frame8_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame8_5.Location = New System.Drawing.Point(6, 93)
        Me._Frame8_5.Name = "_Frame8_5"
        Me._Frame8_5.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame8_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame8_5.Size = New System.Drawing.Size(154, 37)
        Me._Frame8_5.TabIndex = 20
        Me._Frame8_5.TabStop = False
        Me._Frame8_5.Text = "JOG"
        Me._JOGnOption_5.BackColor = System.Drawing.SystemColors.Control
        Me._JOGnOption_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._JOGnOption_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._JOGnOption_5.Location = New System.Drawing.Point(75, 15)
        Me._JOGnOption_5.Name = "_JOGnOption_5"
        Me._JOGnOption_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._JOGnOption_5.Size = New System.Drawing.Size(28, 16)
        Me._JOGnOption_5.TabIndex = 24
        Me._JOGnOption_5.TabStop = True
        Me._JOGnOption_5.Text = "-"
        Me._JOGnOption_5.UseVisualStyleBackColor = False
        Me._JOGButton_5.BackColor = System.Drawing.SystemColors.Control
        Me._JOGButton_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._JOGButton_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._JOGButton_5.Image = CType(resources.GetObject("_JOGButton_5.Image"), System.Drawing.Image)
        Me._JOGButton_5.Location = New System.Drawing.Point(117, 12)
        Me._JOGButton_5.Name = "_JOGButton_5"
        Me._JOGButton_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._JOGButton_5.Size = New System.Drawing.Size(22, 22)
        Me._JOGButton_5.TabIndex = 23
        Me._JOGButton_5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._JOGButton_5.UseVisualStyleBackColor = False
        Me._JOGpOption_5.BackColor = System.Drawing.SystemColors.Control
        Me._JOGpOption_5.Checked = True
        Me._JOGpOption_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._JOGpOption_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._JOGpOption_5.Location = New System.Drawing.Point(33, 15)
        Me._JOGpOption_5.Name = "_JOGpOption_5"
        Me._JOGpOption_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._JOGpOption_5.Size = New System.Drawing.Size(28, 16)
        Me._JOGpOption_5.TabIndex = 21
        Me._JOGpOption_5.TabStop = True
        Me._JOGpOption_5.Text = "+"
        Me._JOGpOption_5.UseVisualStyleBackColor = False
        Me._Frame8_6.BackColor = System.Drawing.SystemColors.Control
        Me._Frame8_6.Controls.Add(Me._JOGnOption_6)
        Me._Frame8_6.Controls.Add(Me._JOGButton_6)
        Me._Frame8_6.Controls.Add(Me._JOGpOption_6)
        Me._Frame8_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame8_6.Location = New System.Drawing.Point(6, 93)
        Me._Frame8_6.Name = "_Frame8_6"
        Me._Frame8_6.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame8_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame8_6.Size = New System.Drawing.Size(154, 37)
        Me._Frame8_6.TabIndex = 20
        Me._Frame8_6.TabStop = False
        Me._Frame8_6.Text = "JOG"
        Me._JOGnOption_6.BackColor = System.Drawing.SystemColors.Control
        Me._JOGnOption_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._JOGnOption_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._JOGnOption_6.Location = New System.Drawing.Point(75, 15)
        Me._JOGnOption_6.Name = "_JOGnOption_6"
        Me._JOGnOption_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._JOGnOption_6.Size = New System.Drawing.Size(28, 16)
        Me._JOGnOption_6.TabIndex = 24
        Me._JOGnOption_6.TabStop = True
        Me._JOGnOption_6.Text = "-"
        Me._JOGnOption_6.UseVisualStyleBackColor = False
        Me._JOGButton_6.BackColor = System.Drawing.SystemColors.Control
        Me._JOGButton_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._JOGButton_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._JOGButton_6.Image = CType(resources.GetObject("_JOGButton_6.Image"), System.Drawing.Image)
        Me._JOGButton_6.Location = New System.Drawing.Point(117, 12)
        Me._JOGButton_6.Name = "_JOGButton_6"
        Me._JOGButton_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._JOGButton_6.Size = New System.Drawing.Size(22, 22)
        Me._JOGButton_6.TabIndex = 23
        Me._JOGButton_6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._JOGButton_6.UseVisualStyleBackColor = False
        Me._JOGpOption_6.BackColor = System.Drawing.SystemColors.Control
        Me._JOGpOption_6.Checked = True
        Me._JOGpOption_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._JOGpOption_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._JOGpOption_6.Location = New System.Drawing.Point(33, 15)
        Me._JOGpOption_6.Name = "_JOGpOption_6"
        Me._JOGpOption_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._JOGpOption_6.Size = New System.Drawing.Size(28, 16)
        Me._JOGpOption_6.TabIndex = 21
        Me._JOGpOption_6.TabStop = True
        Me._JOGpOption_6.Text = "+"
        Me._JOGpOption_6.UseVisualStyleBackColor = False
        Me._Frame8_7.BackColor = System.Drawing.SystemColors.Control
        Me._Frame8_7.Controls.Add(Me._JOGnOption_7)
        Me._Frame8_7.Controls.Add(Me._JOGButton_7)
        Me._Frame8_7.Controls.Add(Me._JOGpOption_7)
        Me._Frame8_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame8_7.Location = New System.Drawing.Point(6, 93)
        Me._Frame8_7.Name = "_Frame8_7"
        Me._Frame8_7.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame8_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame8_7.Size = New System.Drawing.Size(154, 37)
        Me._Frame8_7.TabIndex = 20
        Me._Frame8_7.TabStop = False
        Me._Frame8_7.Text = "JOG"
        Me._JOGnOption_7.BackColor = System.Drawing.SystemColors.Control
        Me._JOGnOption_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._JOGnOption_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._JOGnOption_7.Location = New System.Drawing.Point(75, 15)
        Me._JOGnOption_7.Name = "_JOGnOption_7"
        Me._JOGnOption_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._JOGnOption_7.Size = New System.Drawing.Size(28, 16)
        Me._JOGnOption_7.TabIndex = 24
        Me._JOGnOption_7.TabStop = True
        Me._JOGnOption_7.Text = "-"
        Me._JOGnOption_7.UseVisualStyleBackColor = False
        Me._JOGButton_7.BackColor = System.Drawing.SystemColors.Control
        Me._JOGButton_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._JOGButton_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._JOGButton_7.Image = CType(resources.GetObject("_JOGButton_7.Image"), System.Drawing.Image)
        Me._JOGButton_7.Location = New System.Drawing.Point(117, 12)
        Me._JOGButton_7.Name = "_JOGButton_7"
        Me._JOGButton_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._JOGButton_7.Size = New System.Drawing.Size(22, 22)
        Me._JOGButton_7.TabIndex = 23
        Me._JOGButton_7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._JOGButton_7.UseVisualStyleBackColor = False
        Me._JOGpOption_7.BackColor = System.Drawing.SystemColors.Control
        Me._JOGpOption_7.Checked = True
        Me._JOGpOption_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._JOGpOption_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._JOGpOption_7.Location = New System.Drawing.Point(33, 15)
        Me._JOGpOption_7.Name = "_JOGpOption_7"
        Me._JOGpOption_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._JOGpOption_7.Size = New System.Drawing.Size(28, 16)
        Me._JOGpOption_7.TabIndex = 21
        Me._JOGpOption_7.TabStop = True
        Me._JOGpOption_7.Text = "+"
        Me._JOGpOption_7.UseVisualStyleBackColor = False
        Me._FrameAxis_4.BackColor = System.Drawing.SystemColors.Control
        Me._FrameAxis_4.Controls.Add(Me._Frame6_4)
        Me._FrameAxis_4.Controls.Add(Me._ReturnOriginButton_4)
        Me._FrameAxis_4.Controls.Add(Me._Frame8_4)
        Me._FrameAxis_4.Controls.Add(Me._Frame7_4)
        Me._FrameAxis_4.Controls.Add(Me._StopButton_4)
        Me._FrameAxis_4.Controls.Add(Me._ZeroButton_4)
        Me._FrameAxis_4.Controls.Add(Me._ResetButton_4)
        Me._FrameAxis_4.Controls.Add(Me._Frame3_4)
        Me._FrameAxis_4.Controls.Add(Me._Frame2_4)
        Me._FrameAxis_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameAxis_4.Location = New System.Drawing.Point(573, 24)
        Me._FrameAxis_4.Name = "_FrameAxis_4"
        Me._FrameAxis_4.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameAxis_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameAxis_4.Size = New System.Drawing.Size(568, 136)
        Me._FrameAxis_4.TabIndex = 139
        Me._FrameAxis_4.TabStop = False
        Me._ReturnOriginButton_4.BackColor = System.Drawing.SystemColors.Control
        Me._ReturnOriginButton_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._ReturnOriginButton_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ReturnOriginButton_4.Image = CType(resources.GetObject("_ReturnOriginButton_4.Image"), System.Drawing.Image)
        Me._ReturnOriginButton_4.Location = New System.Drawing.Point(522, 87)
        Me._ReturnOriginButton_4.Name = "_ReturnOriginButton_4"
        Me._ReturnOriginButton_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ReturnOriginButton_4.Size = New System.Drawing.Size(37, 37)
        Me._ReturnOriginButton_4.TabIndex = 25
        Me._ReturnOriginButton_4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._ReturnOriginButton_4.UseVisualStyleBackColor = False
        Me._StopButton_4.BackColor = System.Drawing.SystemColors.Control
        Me._StopButton_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._StopButton_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._StopButton_4.Image = CType(resources.GetObject("_StopButton_4.Image"), System.Drawing.Image)
        Me._StopButton_4.Location = New System.Drawing.Point(474, 87)
        Me._StopButton_4.Name = "_StopButton_4"
        Me._StopButton_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._StopButton_4.Size = New System.Drawing.Size(37, 37)
        Me._StopButton_4.TabIndex = 8
        Me._StopButton_4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._StopButton_4.UseVisualStyleBackColor = False
        Me._ZeroButton_4.BackColor = System.Drawing.SystemColors.Control
        Me._ZeroButton_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._ZeroButton_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ZeroButton_4.Image = CType(resources.GetObject("_ZeroButton_4.Image"), System.Drawing.Image)
        Me._ZeroButton_4.Location = New System.Drawing.Point(168, 99)
        Me._ZeroButton_4.Name = "_ZeroButton_4"
        Me._ZeroButton_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ZeroButton_4.Size = New System.Drawing.Size(34, 31)
        Me._ZeroButton_4.TabIndex = 7
        Me._ZeroButton_4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._ZeroButton_4.UseVisualStyleBackColor = False
        Me._ResetButton_4.BackColor = System.Drawing.SystemColors.Control
        Me._ResetButton_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._ResetButton_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ResetButton_4.Image = CType(resources.GetObject("_ResetButton_4.Image"), System.Drawing.Image)
        Me._ResetButton_4.Location = New System.Drawing.Point(168, 60)
        Me._ResetButton_4.Name = "_ResetButton_4"
        Me._ResetButton_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ResetButton_4.Size = New System.Drawing.Size(34, 31)
        Me._ResetButton_4.TabIndex = 6
        Me._ResetButton_4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._ResetButton_4.UseVisualStyleBackColor = False
        Me._FrameAxis_5.BackColor = System.Drawing.SystemColors.Control
        Me._FrameAxis_5.Controls.Add(Me._ReturnOriginButton_5)
        Me._FrameAxis_5.Controls.Add(Me._Frame8_5)
        Me._FrameAxis_5.Controls.Add(Me._StopButton_5)
        Me._FrameAxis_5.Controls.Add(Me._Frame6_5)
        Me._FrameAxis_5.Controls.Add(Me._ZeroButton_5)
        Me._FrameAxis_5.Controls.Add(Me._ResetButton_5)
        Me._FrameAxis_5.Controls.Add(Me._Frame3_5)
        Me._FrameAxis_5.Controls.Add(Me._Frame2_5)
        Me._FrameAxis_5.Controls.Add(Me._Frame7_5)
        Me._FrameAxis_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameAxis_5.Location = New System.Drawing.Point(573, 162)
        Me._FrameAxis_5.Name = "_FrameAxis_5"
        Me._FrameAxis_5.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameAxis_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameAxis_5.Size = New System.Drawing.Size(568, 136)
        Me._FrameAxis_5.TabIndex = 140
        Me._FrameAxis_5.TabStop = False
        Me._ReturnOriginButton_5.BackColor = System.Drawing.SystemColors.Control
        Me._ReturnOriginButton_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._ReturnOriginButton_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ReturnOriginButton_5.Image = CType(resources.GetObject("_ReturnOriginButton_5.Image"), System.Drawing.Image)
        Me._ReturnOriginButton_5.Location = New System.Drawing.Point(522, 87)
        Me._ReturnOriginButton_5.Name = "_ReturnOriginButton_5"
        Me._ReturnOriginButton_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ReturnOriginButton_5.Size = New System.Drawing.Size(37, 37)
        Me._ReturnOriginButton_5.TabIndex = 25
        Me._ReturnOriginButton_5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._ReturnOriginButton_5.UseVisualStyleBackColor = False
        Me._StopButton_5.BackColor = System.Drawing.SystemColors.Control
        Me._StopButton_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._StopButton_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._StopButton_5.Image = CType(resources.GetObject("_StopButton_5.Image"), System.Drawing.Image)
        Me._StopButton_5.Location = New System.Drawing.Point(474, 87)
        Me._StopButton_5.Name = "_StopButton_5"
        Me._StopButton_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._StopButton_5.Size = New System.Drawing.Size(37, 37)
        Me._StopButton_5.TabIndex = 8
        Me._StopButton_5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._StopButton_5.UseVisualStyleBackColor = False
        Me._ZeroButton_5.BackColor = System.Drawing.SystemColors.Control
        Me._ZeroButton_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._ZeroButton_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ZeroButton_5.Image = CType(resources.GetObject("_ZeroButton_5.Image"), System.Drawing.Image)
        Me._ZeroButton_5.Location = New System.Drawing.Point(168, 99)
        Me._ZeroButton_5.Name = "_ZeroButton_5"
        Me._ZeroButton_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ZeroButton_5.Size = New System.Drawing.Size(34, 31)
        Me._ZeroButton_5.TabIndex = 7
        Me._ZeroButton_5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._ZeroButton_5.UseVisualStyleBackColor = False
        Me._ResetButton_5.BackColor = System.Drawing.SystemColors.Control
        Me._ResetButton_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._ResetButton_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ResetButton_5.Image = CType(resources.GetObject("_ResetButton_5.Image"), System.Drawing.Image)
        Me._ResetButton_5.Location = New System.Drawing.Point(168, 60)
        Me._ResetButton_5.Name = "_ResetButton_5"
        Me._ResetButton_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ResetButton_5.Size = New System.Drawing.Size(34, 31)
        Me._ResetButton_5.TabIndex = 6
        Me._ResetButton_5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._ResetButton_5.UseVisualStyleBackColor = False
        Me._FrameAxis_6.BackColor = System.Drawing.SystemColors.Control
        Me._FrameAxis_6.Controls.Add(Me._ReturnOriginButton_6)
        Me._FrameAxis_6.Controls.Add(Me._Frame8_6)
        Me._FrameAxis_6.Controls.Add(Me._Frame7_6)
        Me._FrameAxis_6.Controls.Add(Me._StopButton_6)
        Me._FrameAxis_6.Controls.Add(Me._ZeroButton_6)
        Me._FrameAxis_6.Controls.Add(Me._ResetButton_6)
        Me._FrameAxis_6.Controls.Add(Me._Frame3_6)
        Me._FrameAxis_6.Controls.Add(Me._Frame2_6)
        Me._FrameAxis_6.Controls.Add(Me._Frame6_6)
        Me._FrameAxis_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameAxis_6.Location = New System.Drawing.Point(573, 300)
        Me._FrameAxis_6.Name = "_FrameAxis_6"
        Me._FrameAxis_6.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameAxis_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameAxis_6.Size = New System.Drawing.Size(568, 136)
        Me._FrameAxis_6.TabIndex = 141
        Me._FrameAxis_6.TabStop = False
        Me._ReturnOriginButton_6.BackColor = System.Drawing.SystemColors.Control
        Me._ReturnOriginButton_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._ReturnOriginButton_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ReturnOriginButton_6.Image = CType(resources.GetObject("_ReturnOriginButton_6.Image"), System.Drawing.Image)
        Me._ReturnOriginButton_6.Location = New System.Drawing.Point(522, 87)
        Me._ReturnOriginButton_6.Name = "_ReturnOriginButton_6"
        Me._ReturnOriginButton_6.RightToLeft = System.Windows.Forms.RightToLeft.No
    End Sub
#End Region
End Class
