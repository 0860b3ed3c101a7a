Partial Class MainForm
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナで生成されたコード "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        '
        'FramSheetAllOut_xxx
        '
        Me.FramSheetAllOut_xxx.Text = "結果出力先"
        '
        'TxtOutSheet_xxx
        '
        Me.TxtOutSheet_xxx.AcceptsReturn = True
        Me.TxtOutSheet_xxx.BackColor = System.Drawing.SystemColors.Window
        Me.TxtOutSheet_xxx.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtOutSheet_xxx.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtOutSheet_xxx.Location = New System.Drawing.Point(58, 40)
        Me.TxtOutSheet_xxx.MaxLength = 0
        Me.TxtOutSheet_xxx.Name = "TxtOutSheet_xxx"
        Me.TxtOutSheet_xxx.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtOutSheet_xxx.Size = New System.Drawing.Size(279, 19)
        Me.TxtOutSheet_xxx.TabIndex = 14
        '
        'CmdRefOutBook_xxx
        '
        Me.CmdRefOutBook_xxx.BackColor = System.Drawing.SystemColors.Control
        Me.CmdRefOutBook_xxx.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdRefOutBook_xxx.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdRefOutBook_xxx.Location = New System.Drawing.Point(340, 18)
        Me.CmdRefOutBook_xxx.Name = "CmdRefOutBook_xxx"
        Me.CmdRefOutBook_xxx.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdRefOutBook_xxx.Size = New System.Drawing.Size(50, 19)
        Me.CmdRefOutBook_xxx.TabIndex = 13
        Me.CmdRefOutBook_xxx.Text = "参照"
        Me.CmdRefOutBook_xxx.UseVisualStyleBackColor = False
        '
        'TxtOutBook_xxx
        '
        Me.TxtOutBook_xxx.AcceptsReturn = True
        Me.TxtOutBook_xxx.BackColor = System.Drawing.SystemColors.Window
        Me.TxtOutBook_xxx.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtOutBook_xxx.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtOutBook_xxx.Location = New System.Drawing.Point(58, 18)
        Me.TxtOutBook_xxx.MaxLength = 0
        Me.TxtOutBook_xxx.Name = "TxtOutBook_xxx"
        Me.TxtOutBook_xxx.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtOutBook_xxx.Size = New System.Drawing.Size(279, 19)
        Me.TxtOutBook_xxx.TabIndex = 82
        Me.TxtOutBook_xxx.TabStop = False
        '
        'LblSheetAllSheet_xxx
        '
        Me.LblSheetAllSheet_xxx.BackColor = System.Drawing.SystemColors.Control
        Me.LblSheetAllSheet_xxx.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblSheetAllSheet_xxx.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblSheetAllSheet_xxx.Location = New System.Drawing.Point(6, 42)
        Me.LblSheetAllSheet_xxx.Name = "LblSheetAllSheet_xxx"
        Me.LblSheetAllSheet_xxx.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblSheetAllSheet_xxx.Size = New System.Drawing.Size(51, 17)
        Me.LblSheetAllSheet_xxx.TabIndex = 83
        Me.LblSheetAllSheet_xxx.Text = "シート："
        '
        'LblSheetAllBook_xxx
        '
        Me.LblSheetAllBook_xxx.BackColor = System.Drawing.SystemColors.Control
        Me.LblSheetAllBook_xxx.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblSheetAllBook_xxx.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblSheetAllBook_xxx.Location = New System.Drawing.Point(6, 20)
        Me.LblSheetAllBook_xxx.Name = "LblSheetAllBook_xxx"
        Me.LblSheetAllBook_xxx.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblSheetAllBook_xxx.Size = New System.Drawing.Size(57, 17)
        Me.LblSheetAllBook_xxx.TabIndex = 81
        Me.LblSheetAllBook_xxx.Text = "ブック："
        '
        'CmbDevice_xxx
        '
        Me.CmbDevice_xxx.BackColor = System.Drawing.SystemColors.Window
        Me.CmbDevice_xxx.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbDevice_xxx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDevice_xxx.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbDevice_xxx.Location = New System.Drawing.Point(60, 30)
        Me.CmbDevice_xxx.Name = "CmbDevice_xxx"
        Me.CmbDevice_xxx.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbDevice_xxx.Size = New System.Drawing.Size(337, 20)
        Me.CmbDevice_xxx.TabIndex = 11
        '
        'CmbIOType_xxx
        '
        Me.CmbIOType_xxx.BackColor = System.Drawing.SystemColors.Window
        Me.CmbIOType_xxx.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbIOType_xxx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbIOType_xxx.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbIOType_xxx.Items.AddRange(New Object() {"送信", "受信", "送受信"})
        Me.CmbIOType_xxx.Location = New System.Drawing.Point(60, 54)
        Me.CmbIOType_xxx.Name = "CmbIOType_xxx"
        Me.CmbIOType_xxx.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbIOType_xxx.Size = New System.Drawing.Size(95, 20)
        Me.CmbIOType_xxx.TabIndex = 12
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(16, 34)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(53, 17)
        Me.Label29.TabIndex = 79
        Me.Label29.Text = "機器："
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.SystemColors.Control
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(14, 58)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(89, 21)
        Me.Label30.TabIndex = 78
        Me.Label30.Text = "送受信："
        '
        'LblFramSheetAll_xxx
        '
        Me.LblFramSheetAll_xxx.BackColor = System.Drawing.SystemColors.Control
        Me.LblFramSheetAll_xxx.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblFramSheetAll_xxx.ForeColor = System.Drawing.Color.Blue
        Me.LblFramSheetAll_xxx.Location = New System.Drawing.Point(10, 14)
        Me.LblFramSheetAll_xxx.Name = "LblFramSheetAll_xxx"
        Me.LblFramSheetAll_xxx.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblFramSheetAll_xxx.Size = New System.Drawing.Size(105, 17)
        Me.LblFramSheetAll_xxx.TabIndex = 77
        Me.LblFramSheetAll_xxx.Text = "シート№："
        '
        'FramCell_xxx
        '
        Me.FramCell_xxx.BackColor = System.Drawing.SystemColors.Control
        Me.FramCell_xxx.Controls.Add(Me.GroupBox4)
        Me.FramCell_xxx.Controls.Add(Me.GroupBox5)
        Me.FramCell_xxx.Controls.Add(Me.GroupBox6)
        Me.FramCell_xxx.Controls.Add(Me.LblFramCellInfo_xxx)
        Me.FramCell_xxx.ForeColor = System.Drawing.Color.Blue
        Me.FramCell_xxx.Location = New System.Drawing.Point(68, 188)
        Me.FramCell_xxx.Name = "FramCell_xxx"
        Me.FramCell_xxx.Padding = New System.Windows.Forms.Padding(0)
        Me.FramCell_xxx.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramCell_xxx.Size = New System.Drawing.Size(403, 147)
        Me.FramCell_xxx.TabIndex = 84
        Me.FramCell_xxx.TabStop = False
        Me.FramCell_xxx.Text = "書式（セル指定時）"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox4.Controls.Add(Me.Label31)
        Me.GroupBox4.Controls.Add(Me.Label32)
        Me.GroupBox4.Controls.Add(Me.LblFormatWait_xxx)
        Me.GroupBox4.Controls.Add(Me.LblFormatWaitEx_xxx)
        Me.GroupBox4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox4.Location = New System.Drawing.Point(136, 56)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox4.Size = New System.Drawing.Size(123, 77)
        Me.GroupBox4.TabIndex = 95
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "ｳｪｲﾄ用書式"
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.SystemColors.Control
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(10, 24)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(69, 17)
        Me.Label31.TabIndex = 99
        Me.Label31.Text = "ｳｪｲﾄ用記号："
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.SystemColors.Control
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(10, 48)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(49, 13)
        Me.Label32.TabIndex = 98
        Me.Label32.Text = "例："
        '
        'LblFormatWait_xxx
        '
        Me.LblFormatWait_xxx.BackColor = System.Drawing.SystemColors.Control
        Me.LblFormatWait_xxx.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblFormatWait_xxx.ForeColor = System.Drawing.Color.Red
        Me.LblFormatWait_xxx.Location = New System.Drawing.Point(82, 24)
        Me.LblFormatWait_xxx.Name = "LblFormatWait_xxx"
        Me.LblFormatWait_xxx.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblFormatWait_xxx.Size = New System.Drawing.Size(17, 17)
        Me.LblFormatWait_xxx.TabIndex = 97
        Me.LblFormatWait_xxx.Text = "Label3"
        '
        'LblFormatWaitEx_xxx
        '
        Me.LblFormatWaitEx_xxx.BackColor = System.Drawing.SystemColors.Control
        Me.LblFormatWaitEx_xxx.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblFormatWaitEx_xxx.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblFormatWaitEx_xxx.Location = New System.Drawing.Point(30, 48)
        Me.LblFormatWaitEx_xxx.Name = "LblFormatWaitEx_xxx"
        Me.LblFormatWaitEx_xxx.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblFormatWaitEx_xxx.Size = New System.Drawing.Size(43, 17)
        Me.LblFormatWaitEx_xxx.TabIndex = 96
        Me.LblFormatWaitEx_xxx.Text = "LblFormatWaitEx"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox5.Controls.Add(Me.LblFormatCommEx_xxx)
        Me.GroupBox5.Controls.Add(Me.LblFormatComm_xxx)
        Me.GroupBox5.Controls.Add(Me.Label33)
        Me.GroupBox5.Controls.Add(Me.Label34)
        Me.GroupBox5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox5.Location = New System.Drawing.Point(6, 56)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox5.Size = New System.Drawing.Size(123, 77)
        Me.GroupBox5.TabIndex = 90
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "通信用書式"
        '
        'LblFormatCommEx_xxx
        '
        Me.LblFormatCommEx_xxx.BackColor = System.Drawing.SystemColors.Control
        Me.LblFormatCommEx_xxx.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblFormatCommEx_xxx.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblFormatCommEx_xxx.Location = New System.Drawing.Point(28, 48)
        Me.LblFormatCommEx_xxx.Name = "LblFormatCommEx_xxx"
        Me.LblFormatCommEx_xxx.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblFormatCommEx_xxx.Size = New System.Drawing.Size(41, 17)
        Me.LblFormatCommEx_xxx.TabIndex = 94
        Me.LblFormatCommEx_xxx.Text = "LblFormatCommEx"
        '
        'LblFormatComm_xxx
        '
        Me.LblFormatComm_xxx.BackColor = System.Drawing.SystemColors.Control
        Me.LblFormatComm_xxx.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblFormatComm_xxx.ForeColor = System.Drawing.Color.Red
        Me.LblFormatComm_xxx.Location = New System.Drawing.Point(78, 24)
        Me.LblFormatComm_xxx.Name = "LblFormatComm_xxx"
        Me.LblFormatComm_xxx.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblFormatComm_xxx.Size = New System.Drawing.Size(17, 17)
        Me.LblFormatComm_xxx.TabIndex = 93
        Me.LblFormatComm_xxx.Text = "Label3"
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.SystemColors.Control
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(8, 48)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(53, 13)
        Me.Label33.TabIndex = 92
        Me.Label33.Text = "例："
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.SystemColors.Control
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(8, 24)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(69, 17)
        Me.Label34.TabIndex = 91
        Me.Label34.Text = "通信用記号："
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox6.Controls.Add(Me.LblFormatWaitUntilEx_xxx)
        Me.GroupBox6.Controls.Add(Me.LblFormatWaitUntil_xxx)
        Me.GroupBox6.Controls.Add(Me.Label35)
        Me.GroupBox6.Controls.Add(Me.Label36)
        Me.GroupBox6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox6.Location = New System.Drawing.Point(264, 56)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox6.Size = New System.Drawing.Size(131, 77)
        Me.GroupBox6.TabIndex = 85
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "受信待ち用書式"
        '
        'LblFormatWaitUntilEx_xxx
        '
        Me.LblFormatWaitUntilEx_xxx.BackColor = System.Drawing.SystemColors.Control
        Me.LblFormatWaitUntilEx_xxx.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblFormatWaitUntilEx_xxx.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblFormatWaitUntilEx_xxx.Location = New System.Drawing.Point(30, 48)
        Me.LblFormatWaitUntilEx_xxx.Name = "LblFormatWaitUntilEx_xxx"
        Me.LblFormatWaitUntilEx_xxx.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblFormatWaitUntilEx_xxx.Size = New System.Drawing.Size(47, 17)
        Me.LblFormatWaitUntilEx_xxx.TabIndex = 89
        Me.LblFormatWaitUntilEx_xxx.Text = "LblFormatWaitUntilEx"
        '
        'LblFormatWaitUntil_xxx
        '
        Me.LblFormatWaitUntil_xxx.BackColor = System.Drawing.SystemColors.Control
        Me.LblFormatWaitUntil_xxx.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblFormatWaitUntil_xxx.ForeColor = System.Drawing.Color.Red
        Me.LblFormatWaitUntil_xxx.Location = New System.Drawing.Point(98, 24)
        Me.LblFormatWaitUntil_xxx.Name = "LblFormatWaitUntil_xxx"
        Me.LblFormatWaitUntil_xxx.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblFormatWaitUntil_xxx.Size = New System.Drawing.Size(17, 17)
        Me.LblFormatWaitUntil_xxx.TabIndex = 88
        Me.LblFormatWaitUntil_xxx.Text = "Label3"
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.SystemColors.Control
        Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(10, 48)
        Me.Label35.Name = "Label35"
        Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label35.Size = New System.Drawing.Size(49, 13)
        Me.Label35.TabIndex = 87
        Me.Label35.Text = "例："
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.SystemColors.Control
        Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(8, 24)
        Me.Label36.Name = "Label36"
        Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label36.Size = New System.Drawing.Size(93, 17)
        Me.Label36.TabIndex = 86
        Me.Label36.Text = "受信待ち用記号："
        '
        'LblFramCellInfo_xxx
        '
        Me.LblFramCellInfo_xxx.BackColor = System.Drawing.SystemColors.Control
        Me.LblFramCellInfo_xxx.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblFramCellInfo_xxx.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblFramCellInfo_xxx.Location = New System.Drawing.Point(15, 21)
        Me.LblFramCellInfo_xxx.Name = "LblFramCellInfo_xxx"
        Me.LblFramCellInfo_xxx.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblFramCellInfo_xxx.Size = New System.Drawing.Size(377, 25)
        Me.LblFramCellInfo_xxx.TabIndex = 100
        Me.LblFramCellInfo_xxx.Text = "LblFramCellInfo"
        '
        'MainForm
        '
        Me.PasswordProtectLCES.Stream = CType(resources.GetObject("PasswordProtectLCES.Stream"), System.IO.MemoryStream)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(598, 565)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 41)
        Me.MaximizeBox = False
        Me.Name = "MainForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GARVONO"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.SSTab1.ResumeLayout(False)
        Me._SSTab1_TabPage0.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame11.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Frame18.ResumeLayout(False)
        Me.Frame18.PerformLayout()
        Me.Frame17.ResumeLayout(False)
        Me.Frame17.PerformLayout()
        Me.Frame16.ResumeLayout(False)
        Me.Frame16.PerformLayout()
        Me.Frame15.ResumeLayout(False)
        Me.Frame15.PerformLayout()
        Me.Frame14.ResumeLayout(False)
        Me.Frame14.PerformLayout()
        Me.Frame13.ResumeLayout(False)
        Me.Frame13.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.FrameProgInfo.ResumeLayout(False)
        Me._SSTab1_TabPage1.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me._FrameInfo_0.ResumeLayout(False)
        Me._FrameInfo_0.PerformLayout()
        Me.Frame12.ResumeLayout(False)
        Me.Frame12.PerformLayout()
        Me.FrameTrgIO.ResumeLayout(False)
        Me.FrameTrgIO.PerformLayout()
        CType(Me.ShapeIO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShapeTrg, System.ComponentModel.ISupportInitialize).EndInit()
        Me._FrameInfo_2.ResumeLayout(False)
        Me._FrameInfo_2.PerformLayout()
        Me.Frame10.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        Me._FrameInfo_1.ResumeLayout(False)
        Me._FrameInfo_1.PerformLayout()
        Me.Frame9.ResumeLayout(False)
        Me.Frame9.PerformLayout()
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        Me._SSTab1_TabPage2.ResumeLayout(False)
        Me.FrameExcel.ResumeLayout(False)
        Me.Frame19.ResumeLayout(False)
        Me.Frame19.PerformLayout()
        Me.Frame24.ResumeLayout(False)
        Me.Frame8.ResumeLayout(False)
        Me.Frame23.ResumeLayout(False)
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame22.ResumeLayout(False)
        Me.Frame22.PerformLayout()
        Me.Frame21.ResumeLayout(False)
        Me.Frame21.PerformLayout()
        Me.Frame20.ResumeLayout(False)
        Me.FrameMarkDev.ResumeLayout(False)
        Me.FrameMarkDev.PerformLayout()
        Me.Frame25.ResumeLayout(False)
        Me._SSTab1_TabPage3.ResumeLayout(False)
        Me.Frame3_Term.ResumeLayout(False)
        Me.Frame2_Term.ResumeLayout(False)
        Me.Frame11_Term.ResumeLayout(False)
        CType(Me.DGVSheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame5_Term.ResumeLayout(False)
        Me.Frame5_Term.PerformLayout()
        Me.FramSheetAll.ResumeLayout(False)
        Me.FramSheetAllOut.ResumeLayout(False)
        Me.FramSheetAllOut.PerformLayout()
        Me.FramRange.ResumeLayout(False)
        CType(Me.DGVGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FramCell.ResumeLayout(False)
        Me.Frame13_Term.ResumeLayout(False)
        Me.Frame14_Term.ResumeLayout(False)
        Me.Frame15_Term.ResumeLayout(False)
        Me.FramRange_xxx.ResumeLayout(False)
        CType(Me.DGVGrid_xxx, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.DGVSheet_xxx, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.FramSheetAll_xxx.ResumeLayout(False)
        Me.FramSheetAllOut_xxx.ResumeLayout(False)
        Me.FramSheetAllOut_xxx.PerformLayout()
        Me.FramCell_xxx.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region

End Class
