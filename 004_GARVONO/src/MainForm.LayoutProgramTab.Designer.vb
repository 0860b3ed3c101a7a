Partial Class MainForm
	Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "

	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更可能です。  
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()>  _
Private Sub InitializeComponentPart2()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.CommandClear.BackColor = System.Drawing.Color.White
        Me.CommandClear.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandClear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandClear.Image = CType(resources.GetObject("CommandClear.Image"), System.Drawing.Image)
        Me.CommandClear.Location = New System.Drawing.Point(132, 384)
        Me.CommandClear.Name = "CommandClear"
        Me.CommandClear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandClear.Size = New System.Drawing.Size(49, 43)
        Me.CommandClear.TabIndex = 5
        Me.CommandClear.Text = "初期化"
        Me.CommandClear.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CommandClear.UseVisualStyleBackColor = False
        Me.Frame3.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Frame3.Controls.Add(Me.ComboFuncMain)
        Me.Frame3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(418, 384)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(169, 43)
        Me.Frame3.TabIndex = 3
        Me.Frame3.Text = "Frame3"
        Me.ComboFuncMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ComboFuncMain.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboFuncMain.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboFuncMain.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboFuncMain.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ComboFuncMain.Items.AddRange(New Object() {"ターミナル指示計測", "Excel指示計測", "プログラム指示計測"})
        Me.ComboFuncMain.Location = New System.Drawing.Point(16, 10)
        Me.ComboFuncMain.Name = "ComboFuncMain"
        Me.ComboFuncMain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboFuncMain.Size = New System.Drawing.Size(139, 20)
        Me.ComboFuncMain.TabIndex = 4
        Me.ListView1.BackColor = System.Drawing.SystemColors.Window
        Me.ListView1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListView1.LabelEdit = True
        Me.ListView1.Location = New System.Drawing.Point(0, 0)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(415, 382)
        Me.ListView1.TabIndex = 11
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.CommandEnd.BackColor = System.Drawing.SystemColors.Control
        Me.CommandEnd.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandEnd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandEnd.Location = New System.Drawing.Point(509, 465)
        Me.CommandEnd.Name = "CommandEnd"
        Me.CommandEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandEnd.Size = New System.Drawing.Size(73, 40)
        Me.CommandEnd.TabIndex = 0
        Me.CommandEnd.Text = "終了"
        Me.CommandEnd.UseVisualStyleBackColor = False
        Me.FrameProgInfo.BackColor = System.Drawing.SystemColors.Control
        Me.FrameProgInfo.Controls.Add(Me.LabelDay)
        Me.FrameProgInfo.Controls.Add(Me.LabelInfo)
        Me.FrameProgInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.FrameProgInfo.Location = New System.Drawing.Point(3, 457)
        Me.FrameProgInfo.Name = "FrameProgInfo"
        Me.FrameProgInfo.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameProgInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameProgInfo.Size = New System.Drawing.Size(415, 48)
        Me.FrameProgInfo.TabIndex = 163
        Me.FrameProgInfo.TabStop = False
        Me.LabelDay.BackColor = System.Drawing.Color.Transparent
        Me.LabelDay.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelDay.ForeColor = System.Drawing.Color.Red
        Me.LabelDay.Location = New System.Drawing.Point(5, 34)
        Me.LabelDay.Name = "LabelDay"
        Me.LabelDay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelDay.Size = New System.Drawing.Size(404, 14)
        Me.LabelDay.TabIndex = 165
        Me.LabelInfo.BackColor = System.Drawing.Color.Transparent
        Me.LabelInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelInfo.ForeColor = System.Drawing.Color.Blue
        Me.LabelInfo.Location = New System.Drawing.Point(5, 8)
        Me.LabelInfo.Name = "LabelInfo"
        Me.LabelInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelInfo.Size = New System.Drawing.Size(404, 25)
        Me.LabelInfo.TabIndex = 164
        Me._SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me._SSTab1_TabPage1.Controls.Add(Me.CommandEnd2)
        Me._SSTab1_TabPage1.Controls.Add(Me.StopMes)
        Me._SSTab1_TabPage1.Controls.Add(Me.StartMes)
        Me._SSTab1_TabPage1.Controls.Add(Me.Frame2)
        Me._SSTab1_TabPage1.Controls.Add(Me.Frame4)
        Me._SSTab1_TabPage1.Controls.Add(Me.LabelMesTitle)
        Me._SSTab1_TabPage1.Controls.Add(Me.Frame5)
        Me._SSTab1_TabPage1.Controls.Add(Me.LabelMsg)
        Me._SSTab1_TabPage1.Controls.Add(Me.LabelMesCnt)
        Me._SSTab1_TabPage1.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage1.Name = "_SSTab1_TabPage1"
        Me._SSTab1_TabPage1.Size = New System.Drawing.Size(590, 513)
        Me._SSTab1_TabPage1.TabIndex = 1
        Me._SSTab1_TabPage1.Text = "プログラム指示計測"
        Me.CommandEnd2.BackColor = System.Drawing.SystemColors.Control
        Me.CommandEnd2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandEnd2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandEnd2.Location = New System.Drawing.Point(505, 444)
        Me.CommandEnd2.Name = "CommandEnd2"
        Me.CommandEnd2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandEnd2.Size = New System.Drawing.Size(73, 40)
        Me.CommandEnd2.TabIndex = 127
        Me.CommandEnd2.Text = "終了"
        Me.CommandEnd2.UseVisualStyleBackColor = False
        Me.StopMes.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.StopMes.Cursor = System.Windows.Forms.Cursors.Default
        Me.StopMes.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.StopMes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StopMes.Location = New System.Drawing.Point(306, 444)
        Me.StopMes.Name = "StopMes"
        Me.StopMes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StopMes.Size = New System.Drawing.Size(82, 40)
        Me.StopMes.TabIndex = 126
        Me.StopMes.Text = "計測停止"
        Me.StopMes.UseVisualStyleBackColor = False
        Me.StartMes.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.StartMes.Cursor = System.Windows.Forms.Cursors.Default
        Me.StartMes.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.StartMes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StartMes.Location = New System.Drawing.Point(218, 444)
        Me.StartMes.Name = "StartMes"
        Me.StartMes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartMes.Size = New System.Drawing.Size(82, 40)
        Me.StartMes.TabIndex = 125
        Me.StartMes.Text = "計測開始"
        Me.StartMes.UseVisualStyleBackColor = False
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me._OptionForm_0)
        Me.Frame2.Controls.Add(Me._OptionForm_1)
        Me.Frame2.Controls.Add(Me._OptionForm_2)
        Me.Frame2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Frame2.Location = New System.Drawing.Point(6, 24)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(199, 46)
        Me.Frame2.TabIndex = 12
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "結果の出力形式"
        Me._OptionForm_0.BackColor = System.Drawing.SystemColors.Control
        Me._OptionForm_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionForm_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionForm_0.Location = New System.Drawing.Point(6, 21)
        Me._OptionForm_0.Name = "_OptionForm_0"
        Me._OptionForm_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionForm_0.Size = New System.Drawing.Size(77, 16)
        Me._OptionForm_0.TabIndex = 15
        Me._OptionForm_0.TabStop = True
        Me._OptionForm_0.Text = "出力しない"
        Me._OptionForm_0.UseVisualStyleBackColor = False
        Me._OptionForm_1.BackColor = System.Drawing.SystemColors.Control
        Me._OptionForm_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionForm_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionForm_1.Location = New System.Drawing.Point(84, 21)
        Me._OptionForm_1.Name = "_OptionForm_1"
        Me._OptionForm_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionForm_1.Size = New System.Drawing.Size(46, 16)
        Me._OptionForm_1.TabIndex = 14
        Me._OptionForm_1.TabStop = True
        Me._OptionForm_1.Text = "Text"
        Me._OptionForm_1.UseVisualStyleBackColor = False
        Me._OptionForm_2.BackColor = System.Drawing.SystemColors.Control
        Me._OptionForm_2.Checked = True
        Me._OptionForm_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionForm_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionForm_2.Location = New System.Drawing.Point(140, 21)
        Me._OptionForm_2.Name = "_OptionForm_2"
        Me._OptionForm_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionForm_2.Size = New System.Drawing.Size(55, 16)
        Me._OptionForm_2.TabIndex = 13
        Me._OptionForm_2.TabStop = True
        Me._OptionForm_2.Text = "Excel"
        Me._OptionForm_2.UseVisualStyleBackColor = False
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.TextFile)
        Me.Frame4.Controls.Add(Me.CommandRefFile)
        Me.Frame4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Frame4.Location = New System.Drawing.Point(207, 24)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(385, 46)
        Me.Frame4.TabIndex = 16
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "結果出力先"
        Me.TextFile.AcceptsReturn = True
        Me.TextFile.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TextFile.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextFile.Enabled = False
        Me.TextFile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextFile.Location = New System.Drawing.Point(60, 18)
        Me.TextFile.MaxLength = 0
        Me.TextFile.Name = "TextFile"
        Me.TextFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextFile.Size = New System.Drawing.Size(319, 19)
        Me.TextFile.TabIndex = 18
        Me.CommandRefFile.BackColor = System.Drawing.SystemColors.Control
        Me.CommandRefFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandRefFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandRefFile.Location = New System.Drawing.Point(6, 18)
        Me.CommandRefFile.Name = "CommandRefFile"
        Me.CommandRefFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandRefFile.Size = New System.Drawing.Size(52, 19)
        Me.CommandRefFile.TabIndex = 17
        Me.CommandRefFile.Text = "参照"
        Me.CommandRefFile.UseVisualStyleBackColor = False
        Me.LabelMesTitle.BackColor = System.Drawing.SystemColors.Control
        Me.LabelMesTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelMesTitle.ForeColor = System.Drawing.Color.Blue
        Me.LabelMesTitle.Location = New System.Drawing.Point(57, 444)
        Me.LabelMesTitle.Name = "LabelMesTitle"
        Me.LabelMesTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelMesTitle.Size = New System.Drawing.Size(53, 13)
        Me.LabelMesTitle.TabIndex = 124
        Me.LabelMesTitle.Text = "計測数"
        Me.LabelMesTitle.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LabelMesTitle.Visible = False
        Me.Frame5.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Frame5.Controls.Add(Me.AddCommand)
        Me.Frame5.Controls.Add(Me.CommandEnv)
        Me.Frame5.Controls.Add(Me._FrameInfo_0)
        Me.Frame5.Controls.Add(Me.DelCommand)
        Me.Frame5.Controls.Add(Me.ClearCommand)
        Me.Frame5.Controls.Add(Me._FrameInfo_2)
        Me.Frame5.Controls.Add(Me.Frame10)
        Me.Frame5.Controls.Add(Me.CommandStage)
        Me.Frame5.Controls.Add(Me.Frame6)
        Me.Frame5.Controls.Add(Me.ListViewUse)
        Me.Frame5.Controls.Add(Me._FrameInfo_1)
        Me.Frame5.Controls.Add(Me._FrameInfo_3)
        Me.Frame5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(3, 72)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(589, 346)
        Me.Frame5.TabIndex = 19
        Me.Frame5.Text = "使用機器"
        Me.AddCommand.BackColor = System.Drawing.Color.White
        Me.AddCommand.Cursor = System.Windows.Forms.Cursors.Default
        Me.AddCommand.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AddCommand.Image = CType(resources.GetObject("AddCommand.Image"), System.Drawing.Image)
        Me.AddCommand.Location = New System.Drawing.Point(2, 303)
        Me.AddCommand.Name = "AddCommand"
        Me.AddCommand.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AddCommand.Size = New System.Drawing.Size(46, 40)
        Me.AddCommand.TabIndex = 88
        Me.AddCommand.Text = "追加"
        Me.AddCommand.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.AddCommand.UseVisualStyleBackColor = False
        Me.CommandEnv.BackColor = System.Drawing.Color.White
        Me.CommandEnv.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandEnv.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandEnv.Image = CType(resources.GetObject("CommandEnv.Image"), System.Drawing.Image)
        Me.CommandEnv.Location = New System.Drawing.Point(147, 303)
        Me.CommandEnv.Name = "CommandEnv"
        Me.CommandEnv.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandEnv.Size = New System.Drawing.Size(46, 40)
        Me.CommandEnv.TabIndex = 90
        Me.CommandEnv.Text = "設定"
        Me.CommandEnv.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CommandEnv.UseVisualStyleBackColor = False
        Me._FrameInfo_0.BackColor = System.Drawing.SystemColors.Control
        Me._FrameInfo_0.Controls.Add(Me.Frame12)
        Me._FrameInfo_0.Controls.Add(Me.FrameTrgIO)
        Me._FrameInfo_0.Controls.Add(Me._TextMove_0)
        Me._FrameInfo_0.Controls.Add(Me._TextPitch_0)
        Me._FrameInfo_0.Controls.Add(Me._TextSpeed_0)
        Me._FrameInfo_0.Controls.Add(Me._TextSpeed_1)
        Me._FrameInfo_0.Controls.Add(Me._TextMove_1)
        Me._FrameInfo_0.Controls.Add(Me._TextSpeed_2)
        Me._FrameInfo_0.Controls.Add(Me._TextMove_2)
        Me._FrameInfo_0.Controls.Add(Me._TextPitch_1)
        Me._FrameInfo_0.Controls.Add(Me._TextPitch_2)
        Me._FrameInfo_0.Controls.Add(Me._TextSpeed_3)
        Me._FrameInfo_0.Controls.Add(Me._TextMove_3)
        Me._FrameInfo_0.Controls.Add(Me._TextPitch_3)
        Me._FrameInfo_0.Controls.Add(Me._LabelCont1_0)
        Me._FrameInfo_0.Controls.Add(Me._LabelCont1_1)
        Me._FrameInfo_0.Controls.Add(Me._LabelCont1_2)
        Me._FrameInfo_0.Controls.Add(Me._LabelCont1_3)
        Me._FrameInfo_0.Controls.Add(Me._LabelSpd_0)
        Me._FrameInfo_0.Controls.Add(Me._LabelMove_0)
        Me._FrameInfo_0.Controls.Add(Me._LabelPitch_0)
        Me._FrameInfo_0.Controls.Add(Me._LabelSpd_1)
        Me._FrameInfo_0.Controls.Add(Me._LabelMove_1)
        Me._FrameInfo_0.Controls.Add(Me._LabelSpd_2)
        Me._FrameInfo_0.Controls.Add(Me._LabelMove_2)
        Me._FrameInfo_0.Controls.Add(Me._LabelPitch_1)
        Me._FrameInfo_0.Controls.Add(Me._LabelPitch_2)
        Me._FrameInfo_0.Controls.Add(Me._LabelSpd_3)
        Me._FrameInfo_0.Controls.Add(Me._LabelMove_3)
        Me._FrameInfo_0.Controls.Add(Me._LabelPitch_3)
        Me._FrameInfo_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._FrameInfo_0.Location = New System.Drawing.Point(411, 3)
        Me._FrameInfo_0.Name = "_FrameInfo_0"
        Me._FrameInfo_0.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameInfo_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameInfo_0.Size = New System.Drawing.Size(175, 340)
        Me._FrameInfo_0.TabIndex = 24
        Me._FrameInfo_0.TabStop = False
        Me._FrameInfo_0.Text = "ｺﾝﾄﾛｰﾗの情報"
        Me.Frame12.BackColor = System.Drawing.SystemColors.Control
        Me.Frame12.Controls.Add(Me.TextMesNum)
        Me.Frame12.Controls.Add(Me.Label15)
        Me.Frame12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame12.Location = New System.Drawing.Point(6, 282)
        Me.Frame12.Name = "Frame12"
        Me.Frame12.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame12.Size = New System.Drawing.Size(163, 29)
        Me.Frame12.TabIndex = 95
        Me.Frame12.TabStop = False
        Me.TextMesNum.AcceptsReturn = True
        Me.TextMesNum.BackColor = System.Drawing.SystemColors.Window
        Me.TextMesNum.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextMesNum.Enabled = False
        Me.TextMesNum.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextMesNum.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextMesNum.Location = New System.Drawing.Point(80, 10)
        Me.TextMesNum.MaxLength = 0
        Me.TextMesNum.Name = "TextMesNum"
        Me.TextMesNum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextMesNum.Size = New System.Drawing.Size(75, 18)
        Me.TextMesNum.TabIndex = 97
        Me.TextMesNum.Text = "999999999"
        Me.TextMesNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(2, 12)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(77, 13)
        Me.Label15.TabIndex = 96
        Me.Label15.Text = "移動ポイント："
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.FrameTrgIO.BackColor = System.Drawing.SystemColors.Control
        Me.FrameTrgIO.Controls.Add(Me.ShapeIO)
        Me.FrameTrgIO.Controls.Add(Me.ShapeTrg)
        Me.FrameTrgIO.Controls.Add(Me.TextIO)
        Me.FrameTrgIO.Controls.Add(Me._Label3_0)
        Me.FrameTrgIO.Controls.Add(Me._LabelIO_0)
        Me.FrameTrgIO.Controls.Add(Me._Label2_0)
        Me.FrameTrgIO.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameTrgIO.Location = New System.Drawing.Point(6, 308)
        Me.FrameTrgIO.Name = "FrameTrgIO"
        Me.FrameTrgIO.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameTrgIO.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameTrgIO.Size = New System.Drawing.Size(163, 29)
        Me.FrameTrgIO.TabIndex = 37
        Me.FrameTrgIO.TabStop = False
        Me.ShapeIO.BackColor = System.Drawing.Color.Lime
        Me.ShapeIO.Location = New System.Drawing.Point(90, 12)
        Me.ShapeIO.Name = "ShapeIO"
        Me.ShapeIO.Size = New System.Drawing.Size(12, 12)
        Me.ShapeIO.TabIndex = 43
        Me.ShapeIO.TabStop = False
        Me.ShapeTrg.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ShapeTrg.Location = New System.Drawing.Point(40, 12)
        Me.ShapeTrg.Name = "ShapeTrg"
        Me.ShapeTrg.Size = New System.Drawing.Size(12, 12)
        Me.ShapeTrg.TabIndex = 42
        Me.ShapeTrg.TabStop = False
        Me.TextIO.AcceptsReturn = True
        Me.TextIO.BackColor = System.Drawing.SystemColors.Window
        Me.TextIO.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextIO.Enabled = False
        Me.TextIO.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextIO.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextIO.Location = New System.Drawing.Point(115, 9)
        Me.TextIO.MaxLength = 2
        Me.TextIO.Name = "TextIO"
        Me.TextIO.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextIO.Size = New System.Drawing.Size(19, 18)
        Me.TextIO.TabIndex = 38
        Me.TextIO.Text = "15"
        Me.TextIO.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._Label3_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label3_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label3_0.Location = New System.Drawing.Point(138, 14)
        Me._Label3_0.Name = "_Label3_0"
        Me._Label3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_0.Size = New System.Drawing.Size(20, 10)
        Me._Label3_0.TabIndex = 41
        Me._Label3_0.Text = "Bit"
        Me._LabelIO_0.BackColor = System.Drawing.SystemColors.Control
        Me._LabelIO_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelIO_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelIO_0.Location = New System.Drawing.Point(64, 12)
        Me._LabelIO_0.Name = "_LabelIO_0"
        Me._LabelIO_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelIO_0.Size = New System.Drawing.Size(31, 13)
        Me._LabelIO_0.TabIndex = 40
        Me._LabelIO_0.Text = "I/O："
        Me._Label2_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label2_0.Location = New System.Drawing.Point(2, 12)
        Me._Label2_0.Name = "_Label2_0"
        Me._Label2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_0.Size = New System.Drawing.Size(43, 13)
        Me._Label2_0.TabIndex = 39
        Me._Label2_0.Text = "トリガ："
        Me._Label2_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._TextMove_0.AcceptsReturn = True
        Me._TextMove_0.BackColor = System.Drawing.SystemColors.Window
        Me._TextMove_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextMove_0.Enabled = False
        Me._TextMove_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextMove_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextMove_0.Location = New System.Drawing.Point(45, 45)
        Me._TextMove_0.MaxLength = 0
        Me._TextMove_0.Name = "_TextMove_0"
        Me._TextMove_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextMove_0.Size = New System.Drawing.Size(124, 18)
        Me._TextMove_0.TabIndex = 36
        Me._TextMove_0.Text = "Text1"
        Me._TextMove_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._TextPitch_0.AcceptsReturn = True
        Me._TextPitch_0.BackColor = System.Drawing.SystemColors.Window
        Me._TextPitch_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextPitch_0.Enabled = False
        Me._TextPitch_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextPitch_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextPitch_0.Location = New System.Drawing.Point(45, 63)
        Me._TextPitch_0.MaxLength = 0
        Me._TextPitch_0.Name = "_TextPitch_0"
        Me._TextPitch_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextPitch_0.Size = New System.Drawing.Size(124, 18)
        Me._TextPitch_0.TabIndex = 35
        Me._TextPitch_0.Text = "Text2"
        Me._TextPitch_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._TextSpeed_0.AcceptsReturn = True
        Me._TextSpeed_0.BackColor = System.Drawing.SystemColors.Window
        Me._TextSpeed_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextSpeed_0.Enabled = False
        Me._TextSpeed_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextSpeed_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextSpeed_0.Location = New System.Drawing.Point(45, 27)
        Me._TextSpeed_0.MaxLength = 0
        Me._TextSpeed_0.Name = "_TextSpeed_0"
        Me._TextSpeed_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextSpeed_0.Size = New System.Drawing.Size(124, 18)
        Me._TextSpeed_0.TabIndex = 34
        Me._TextSpeed_0.Text = "S500000F500000R1000"
        Me._TextSpeed_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._TextSpeed_1.AcceptsReturn = True
        Me._TextSpeed_1.BackColor = System.Drawing.SystemColors.Window
        Me._TextSpeed_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextSpeed_1.Enabled = False
        Me._TextSpeed_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextSpeed_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextSpeed_1.Location = New System.Drawing.Point(45, 96)
        Me._TextSpeed_1.MaxLength = 0
        Me._TextSpeed_1.Name = "_TextSpeed_1"
        Me._TextSpeed_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextSpeed_1.Size = New System.Drawing.Size(124, 18)
        Me._TextSpeed_1.TabIndex = 33
        Me._TextSpeed_1.Text = "S500000F500000R1000"
        Me._TextSpeed_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._TextMove_1.AcceptsReturn = True
        Me._TextMove_1.BackColor = System.Drawing.SystemColors.Window
        Me._TextMove_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextMove_1.Enabled = False
        Me._TextMove_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextMove_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextMove_1.Location = New System.Drawing.Point(45, 114)
        Me._TextMove_1.MaxLength = 0
        Me._TextMove_1.Name = "_TextMove_1"
        Me._TextMove_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextMove_1.Size = New System.Drawing.Size(124, 18)
        Me._TextMove_1.TabIndex = 32
        Me._TextMove_1.Text = "Text1"
        Me._TextMove_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._TextSpeed_2.AcceptsReturn = True
        Me._TextSpeed_2.BackColor = System.Drawing.SystemColors.Window
        Me._TextSpeed_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextSpeed_2.Enabled = False
        Me._TextSpeed_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextSpeed_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextSpeed_2.Location = New System.Drawing.Point(45, 165)
        Me._TextSpeed_2.MaxLength = 0
        Me._TextSpeed_2.Name = "_TextSpeed_2"
        Me._TextSpeed_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextSpeed_2.Size = New System.Drawing.Size(124, 18)
        Me._TextSpeed_2.TabIndex = 31
        Me._TextSpeed_2.Text = "S500000F500000R1000"
        Me._TextSpeed_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._TextMove_2.AcceptsReturn = True
        Me._TextMove_2.BackColor = System.Drawing.SystemColors.Window
        Me._TextMove_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextMove_2.Enabled = False
        Me._TextMove_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextMove_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextMove_2.Location = New System.Drawing.Point(45, 183)
        Me._TextMove_2.MaxLength = 0
        Me._TextMove_2.Name = "_TextMove_2"
        Me._TextMove_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextMove_2.Size = New System.Drawing.Size(124, 18)
        Me._TextMove_2.TabIndex = 30
        Me._TextMove_2.Text = "Text1"
        Me._TextMove_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._TextPitch_1.AcceptsReturn = True
        Me._TextPitch_1.BackColor = System.Drawing.SystemColors.Window
        Me._TextPitch_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextPitch_1.Enabled = False
        Me._TextPitch_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextPitch_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextPitch_1.Location = New System.Drawing.Point(45, 132)
        Me._TextPitch_1.MaxLength = 0
        Me._TextPitch_1.Name = "_TextPitch_1"
        Me._TextPitch_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextPitch_1.Size = New System.Drawing.Size(124, 18)
        Me._TextPitch_1.TabIndex = 29
        Me._TextPitch_1.Text = "Text2"
        Me._TextPitch_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._TextPitch_2.AcceptsReturn = True
        Me._TextPitch_2.BackColor = System.Drawing.SystemColors.Window
        Me._TextPitch_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextPitch_2.Enabled = False
        Me._TextPitch_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextPitch_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextPitch_2.Location = New System.Drawing.Point(45, 201)
        Me._TextPitch_2.MaxLength = 0
        Me._TextPitch_2.Name = "_TextPitch_2"
        Me._TextPitch_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextPitch_2.Size = New System.Drawing.Size(124, 18)
        Me._TextPitch_2.TabIndex = 28
        Me._TextPitch_2.Text = "Text2"
        Me._TextPitch_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._TextSpeed_3.AcceptsReturn = True
        Me._TextSpeed_3.BackColor = System.Drawing.SystemColors.Window
        Me._TextSpeed_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextSpeed_3.Enabled = False
        Me._TextSpeed_3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextSpeed_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextSpeed_3.Location = New System.Drawing.Point(45, 234)
        Me._TextSpeed_3.MaxLength = 0
        Me._TextSpeed_3.Name = "_TextSpeed_3"
        Me._TextSpeed_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextSpeed_3.Size = New System.Drawing.Size(124, 18)
        Me._TextSpeed_3.TabIndex = 27
        Me._TextSpeed_3.Text = "S500000F500000R1000"
        Me._TextSpeed_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._TextMove_3.AcceptsReturn = True
        Me._TextMove_3.BackColor = System.Drawing.SystemColors.Window
        Me._TextMove_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextMove_3.Enabled = False
        Me._TextMove_3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextMove_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextMove_3.Location = New System.Drawing.Point(45, 252)
        Me._TextMove_3.MaxLength = 0
        Me._TextMove_3.Name = "_TextMove_3"
        Me._TextMove_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextMove_3.Size = New System.Drawing.Size(124, 18)
        Me._TextMove_3.TabIndex = 26
        Me._TextMove_3.Text = "Text1"
        Me._TextMove_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._TextPitch_3.AcceptsReturn = True
        Me._TextPitch_3.BackColor = System.Drawing.SystemColors.Window
        Me._TextPitch_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextPitch_3.Enabled = False
        Me._TextPitch_3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextPitch_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextPitch_3.Location = New System.Drawing.Point(45, 270)
        Me._TextPitch_3.MaxLength = 0
        Me._TextPitch_3.Name = "_TextPitch_3"
        Me._TextPitch_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextPitch_3.Size = New System.Drawing.Size(124, 18)
        Me._TextPitch_3.TabIndex = 25
        Me._TextPitch_3.Text = "Text2"
        Me._TextPitch_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._LabelCont1_0.BackColor = System.Drawing.SystemColors.Control
        Me._LabelCont1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelCont1_0.ForeColor = System.Drawing.Color.Blue
        Me._LabelCont1_0.Location = New System.Drawing.Point(48, 12)
        Me._LabelCont1_0.Name = "_LabelCont1_0"
        Me._LabelCont1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelCont1_0.Size = New System.Drawing.Size(56, 13)
        Me._LabelCont1_0.TabIndex = 57
        Me._LabelCont1_0.Text = "1軸："
        Me._LabelCont1_1.BackColor = System.Drawing.SystemColors.Control
        Me._LabelCont1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelCont1_1.ForeColor = System.Drawing.Color.Blue
        Me._LabelCont1_1.Location = New System.Drawing.Point(48, 81)
        Me._LabelCont1_1.Name = "_LabelCont1_1"
        Me._LabelCont1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelCont1_1.Size = New System.Drawing.Size(64, 13)
        Me._LabelCont1_1.TabIndex = 56
        Me._LabelCont1_1.Text = "2軸："
        Me._LabelCont1_2.BackColor = System.Drawing.SystemColors.Control
        Me._LabelCont1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelCont1_2.ForeColor = System.Drawing.Color.Blue
        Me._LabelCont1_2.Location = New System.Drawing.Point(48, 150)
        Me._LabelCont1_2.Name = "_LabelCont1_2"
        Me._LabelCont1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelCont1_2.Size = New System.Drawing.Size(66, 13)
        Me._LabelCont1_2.TabIndex = 55
        Me._LabelCont1_2.Text = "3軸："
        Me._LabelCont1_3.BackColor = System.Drawing.SystemColors.Control
        Me._LabelCont1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelCont1_3.ForeColor = System.Drawing.Color.Blue
        Me._LabelCont1_3.Location = New System.Drawing.Point(48, 219)
        Me._LabelCont1_3.Name = "_LabelCont1_3"
        Me._LabelCont1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelCont1_3.Size = New System.Drawing.Size(68, 13)
        Me._LabelCont1_3.TabIndex = 54
        Me._LabelCont1_3.Text = "4軸："
        Me._LabelSpd_0.BackColor = System.Drawing.SystemColors.Control
        Me._LabelSpd_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelSpd_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelSpd_0.Location = New System.Drawing.Point(9, 27)
        Me._LabelSpd_0.Name = "_LabelSpd_0"
        Me._LabelSpd_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelSpd_0.Size = New System.Drawing.Size(36, 13)
        Me._LabelSpd_0.TabIndex = 53
        Me._LabelSpd_0.Text = "速度"
        Me._LabelSpd_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._LabelMove_0.BackColor = System.Drawing.SystemColors.Control
        Me._LabelMove_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelMove_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelMove_0.Location = New System.Drawing.Point(1, 45)
        Me._LabelMove_0.Name = "_LabelMove_0"
        Me._LabelMove_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelMove_0.Size = New System.Drawing.Size(46, 13)
        Me._LabelMove_0.TabIndex = 52
        Me._LabelMove_0.Text = "移動量"
        Me._LabelMove_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._LabelPitch_0.BackColor = System.Drawing.SystemColors.Control
        Me._LabelPitch_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelPitch_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelPitch_0.Location = New System.Drawing.Point(9, 63)
        Me._LabelPitch_0.Name = "_LabelPitch_0"
        Me._LabelPitch_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelPitch_0.Size = New System.Drawing.Size(34, 13)
        Me._LabelPitch_0.TabIndex = 51
        Me._LabelPitch_0.Text = "ピッチ"
        Me._LabelPitch_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._LabelSpd_1.BackColor = System.Drawing.SystemColors.Control
        Me._LabelSpd_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelSpd_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelSpd_1.Location = New System.Drawing.Point(9, 99)
        Me._LabelSpd_1.Name = "_LabelSpd_1"
        Me._LabelSpd_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelSpd_1.Size = New System.Drawing.Size(36, 13)
        Me._LabelSpd_1.TabIndex = 50
        Me._LabelSpd_1.Text = "速度"
        Me._LabelSpd_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._LabelMove_1.BackColor = System.Drawing.SystemColors.Control
        Me._LabelMove_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelMove_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelMove_1.Location = New System.Drawing.Point(1, 114)
        Me._LabelMove_1.Name = "_LabelMove_1"
        Me._LabelMove_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelMove_1.Size = New System.Drawing.Size(46, 13)
        Me._LabelMove_1.TabIndex = 49
        Me._LabelMove_1.Text = "移動量"
        Me._LabelMove_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._LabelSpd_2.BackColor = System.Drawing.SystemColors.Control
        Me._LabelSpd_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelSpd_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelSpd_2.Location = New System.Drawing.Point(9, 165)
        Me._LabelSpd_2.Name = "_LabelSpd_2"
        Me._LabelSpd_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelSpd_2.Size = New System.Drawing.Size(36, 13)
        Me._LabelSpd_2.TabIndex = 48
        Me._LabelSpd_2.Text = "速度"
        Me._LabelSpd_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._LabelMove_2.BackColor = System.Drawing.SystemColors.Control
        Me._LabelMove_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelMove_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelMove_2.Location = New System.Drawing.Point(1, 183)
        Me._LabelMove_2.Name = "_LabelMove_2"
        Me._LabelMove_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelMove_2.Size = New System.Drawing.Size(46, 13)
        Me._LabelMove_2.TabIndex = 47
        Me._LabelMove_2.Text = "移動量"
        Me._LabelMove_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._LabelPitch_1.BackColor = System.Drawing.SystemColors.Control
        Me._LabelPitch_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelPitch_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelPitch_1.Location = New System.Drawing.Point(9, 132)
        Me._LabelPitch_1.Name = "_LabelPitch_1"
        Me._LabelPitch_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelPitch_1.Size = New System.Drawing.Size(34, 13)
        Me._LabelPitch_1.TabIndex = 46
        Me._LabelPitch_1.Text = "ピッチ"
        Me._LabelPitch_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._LabelPitch_2.BackColor = System.Drawing.SystemColors.Control
        Me._LabelPitch_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelPitch_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelPitch_2.Location = New System.Drawing.Point(9, 201)
        Me._LabelPitch_2.Name = "_LabelPitch_2"
        Me._LabelPitch_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelPitch_2.Size = New System.Drawing.Size(34, 13)
        Me._LabelPitch_2.TabIndex = 45
        Me._LabelPitch_2.Text = "ピッチ"
        Me._LabelPitch_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._LabelSpd_3.BackColor = System.Drawing.SystemColors.Control
        Me._LabelSpd_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelSpd_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelSpd_3.Location = New System.Drawing.Point(9, 234)
        Me._LabelSpd_3.Name = "_LabelSpd_3"
        Me._LabelSpd_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelSpd_3.Size = New System.Drawing.Size(36, 13)
        Me._LabelSpd_3.TabIndex = 44
        Me._LabelSpd_3.Text = "速度"
        Me._LabelSpd_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._LabelMove_3.BackColor = System.Drawing.SystemColors.Control
        Me._LabelMove_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelMove_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelMove_3.Location = New System.Drawing.Point(1, 252)
        Me._LabelMove_3.Name = "_LabelMove_3"
        Me._LabelMove_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelMove_3.Size = New System.Drawing.Size(46, 13)
        Me._LabelMove_3.TabIndex = 43
        Me._LabelMove_3.Text = "移動量"
        Me._LabelMove_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._LabelPitch_3.BackColor = System.Drawing.SystemColors.Control
        Me._LabelPitch_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelPitch_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelPitch_3.Location = New System.Drawing.Point(9, 270)
        Me._LabelPitch_3.Name = "_LabelPitch_3"
        Me._LabelPitch_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelPitch_3.Size = New System.Drawing.Size(34, 13)
        Me._LabelPitch_3.TabIndex = 42
        Me._LabelPitch_3.Text = "ピッチ"
        Me._LabelPitch_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.DelCommand.BackColor = System.Drawing.Color.White
        Me.DelCommand.Cursor = System.Windows.Forms.Cursors.Default
        Me.DelCommand.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DelCommand.Image = CType(resources.GetObject("DelCommand.Image"), System.Drawing.Image)
        Me.DelCommand.Location = New System.Drawing.Point(51, 303)
        Me.DelCommand.Name = "DelCommand"
        Me.DelCommand.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DelCommand.Size = New System.Drawing.Size(46, 40)
        Me.DelCommand.TabIndex = 89
        Me.DelCommand.Text = "削除"
        Me.DelCommand.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.DelCommand.UseVisualStyleBackColor = False
        Me.ClearCommand.BackColor = System.Drawing.Color.White
        Me.ClearCommand.Cursor = System.Windows.Forms.Cursors.Default
        Me.ClearCommand.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ClearCommand.Image = CType(resources.GetObject("ClearCommand.Image"), System.Drawing.Image)
        Me.ClearCommand.Location = New System.Drawing.Point(99, 303)
        Me.ClearCommand.Name = "ClearCommand"
        Me.ClearCommand.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ClearCommand.Size = New System.Drawing.Size(46, 40)
        Me.ClearCommand.TabIndex = 87
        Me.ClearCommand.Text = "初期化"
        Me.ClearCommand.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ClearCommand.UseVisualStyleBackColor = False
        Me._FrameInfo_2.BackColor = System.Drawing.SystemColors.Control
        Me._FrameInfo_2.Controls.Add(Me.TextSeigyo)
        Me._FrameInfo_2.Controls.Add(Me.TextKakunin)
        Me._FrameInfo_2.Controls.Add(Me.TextTaiki)
        Me._FrameInfo_2.Controls.Add(Me.Label8)
        Me._FrameInfo_2.Controls.Add(Me.Label9)
        Me._FrameInfo_2.Controls.Add(Me.Label10)
        Me._FrameInfo_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._FrameInfo_2.Location = New System.Drawing.Point(411, 3)
        Me._FrameInfo_2.Name = "_FrameInfo_2"
        Me._FrameInfo_2.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameInfo_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameInfo_2.Size = New System.Drawing.Size(175, 340)
        Me._FrameInfo_2.TabIndex = 77
        Me._FrameInfo_2.TabStop = False
        Me._FrameInfo_2.Text = "制御器の情報"
        Me.TextSeigyo.AcceptsReturn = True
        Me.TextSeigyo.BackColor = System.Drawing.SystemColors.Window
        Me.TextSeigyo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextSeigyo.Enabled = False
        Me.TextSeigyo.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextSeigyo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextSeigyo.Location = New System.Drawing.Point(6, 33)
        Me.TextSeigyo.MaxLength = 0
        Me.TextSeigyo.Name = "TextSeigyo"
        Me.TextSeigyo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextSeigyo.Size = New System.Drawing.Size(163, 18)
        Me.TextSeigyo.TabIndex = 80
        Me.TextSeigyo.Text = "Text1"
        Me.TextKakunin.AcceptsReturn = True
        Me.TextKakunin.BackColor = System.Drawing.SystemColors.Window
        Me.TextKakunin.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextKakunin.Enabled = False
        Me.TextKakunin.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextKakunin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextKakunin.Location = New System.Drawing.Point(6, 81)
        Me.TextKakunin.MaxLength = 0
        Me.TextKakunin.Name = "TextKakunin"
        Me.TextKakunin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextKakunin.Size = New System.Drawing.Size(163, 18)
        Me.TextKakunin.TabIndex = 79
        Me.TextKakunin.Text = "Text1"
        Me.TextTaiki.AcceptsReturn = True
        Me.TextTaiki.BackColor = System.Drawing.SystemColors.Window
        Me.TextTaiki.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextTaiki.Enabled = False
        Me.TextTaiki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextTaiki.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextTaiki.Location = New System.Drawing.Point(69, 114)
        Me.TextTaiki.MaxLength = 0
        Me.TextTaiki.Name = "TextTaiki"
        Me.TextTaiki.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextTaiki.Size = New System.Drawing.Size(46, 18)
        Me.TextTaiki.TabIndex = 78
        Me.TextTaiki.Text = "Text1"
        Me.TextTaiki.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextTaiki.Visible = False
    End Sub
#End Region
End Class
