Partial Class DeviceControllerDialog
    Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DeviceControllerDialog))
        Me.CmbInputPKA = New System.Windows.Forms.ComboBox
        Me.TxtInputPKA = New System.Windows.Forms.TextBox
        Me.FrameHokan = New System.Windows.Forms.GroupBox
        Me.CmbHokan = New System.Windows.Forms.ComboBox
        Me.FrameGraphic = New System.Windows.Forms.GroupBox
        Me.CmdGraphicSet = New System.Windows.Forms.Button
        Me._OptAxisCtlType_1 = New System.Windows.Forms.RadioButton
        Me._OptAxisCtlType_0 = New System.Windows.Forms.RadioButton
        Me.TxtInputOMEC = New System.Windows.Forms.TextBox
        Me.CmbInputOMEC = New System.Windows.Forms.ComboBox
        Me.FrameInterval = New System.Windows.Forms.GroupBox
        Me.TextInterval = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.FrameMSHosei = New System.Windows.Forms.GroupBox
        Me.TxtMSHosei = New System.Windows.Forms.TextBox
        Me.FrameIOMode = New System.Windows.Forms.GroupBox
        Me.CmbIOMode = New System.Windows.Forms.ComboBox
        Me.FrameIOSign = New System.Windows.Forms.GroupBox
        Me.CmbIOSign = New System.Windows.Forms.ComboBox
        Me.FrameTrigger = New System.Windows.Forms.GroupBox
        Me.CmbTrigger = New System.Windows.Forms.ComboBox
        Me.TxtInputMS = New System.Windows.Forms.TextBox
        Me.CmbInputMS = New System.Windows.Forms.ComboBox
        Me.CmbInput2XX = New System.Windows.Forms.ComboBox
        Me.TxtInput2XX = New System.Windows.Forms.TextBox
        Me.TxtInput102 = New System.Windows.Forms.TextBox
        Me.CmbInput102 = New System.Windows.Forms.ComboBox
        Me.CmbInputCSG = New System.Windows.Forms.ComboBox
        Me.TxtInputCSG = New System.Windows.Forms.TextBox
        Me.TxtInputMINI = New System.Windows.Forms.TextBox
        Me.CmbInputMINI = New System.Windows.Forms.ComboBox
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.TextCmdTimeOut = New System.Windows.Forms.TextBox
        Me._Label1_1 = New System.Windows.Forms.Label
        Me.FrameAnsMode = New System.Windows.Forms.GroupBox
        Me.CmbAnsMode = New System.Windows.Forms.ComboBox
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.TextStopTimeOut = New System.Windows.Forms.TextBox
        Me._Label1_0 = New System.Windows.Forms.Label
        Me.CancelButton_Renamed = New System.Windows.Forms.Button
        Me.OKButton = New System.Windows.Forms.Button
        Me.FGridMINI = New System.Windows.Forms.DataGridView
        Me.FGridCSG = New System.Windows.Forms.DataGridView
        Me.FGrid102 = New System.Windows.Forms.DataGridView
        Me.FGrid2XX = New System.Windows.Forms.DataGridView
        Me.FGridMS = New System.Windows.Forms.DataGridView
        Me.FGridOMEC = New System.Windows.Forms.DataGridView
        Me.FGridPKA = New System.Windows.Forms.DataGridView
        Me.CmbInputECC = New System.Windows.Forms.ComboBox
        Me.TxtInputECC = New System.Windows.Forms.TextBox
        Me.FGridECC = New System.Windows.Forms.DataGridView
        Me.GroupStopType = New System.Windows.Forms.GroupBox
        Me.RadioStopType_2 = New System.Windows.Forms.RadioButton
        Me.LabelStopType_1_Unit = New System.Windows.Forms.Label
        Me.TxtStpTimeout = New System.Windows.Forms.TextBox
        Me.LabelStopType_1 = New System.Windows.Forms.Label
        Me.RadioStopType_1 = New System.Windows.Forms.RadioButton
        Me.LabelStopType_0_Unit = New System.Windows.Forms.Label
        Me.TextRange = New System.Windows.Forms.TextBox
        Me.LabelStopType_0 = New System.Windows.Forms.Label
        Me.RadioStopType_0 = New System.Windows.Forms.RadioButton
        Me.CmbInputRMC = New System.Windows.Forms.ComboBox
        Me.TxtInputRMC = New System.Windows.Forms.TextBox
        Me.FGridRMC = New System.Windows.Forms.DataGridView
        Me.FGridFC = New System.Windows.Forms.DataGridView
        Me.CmbInputFC = New System.Windows.Forms.ComboBox
        Me.TxtInputFC = New System.Windows.Forms.TextBox
        Me.FrameHokan.SuspendLayout()
        Me.FrameGraphic.SuspendLayout()
        Me.FrameInterval.SuspendLayout()
        Me.FrameMSHosei.SuspendLayout()
        Me.FrameIOMode.SuspendLayout()
        Me.FrameIOSign.SuspendLayout()
        Me.FrameTrigger.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.FrameAnsMode.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.FGridMINI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FGridCSG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FGrid102, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FGrid2XX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FGridMS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FGridOMEC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FGridPKA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FGridECC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupStopType.SuspendLayout()
        CType(Me.FGridRMC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FGridFC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CmbInputPKA
        '
        Me.CmbInputPKA.BackColor = System.Drawing.SystemColors.Window
        Me.CmbInputPKA.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbInputPKA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbInputPKA.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbInputPKA.Items.AddRange(New Object() {"1", "2", "3", "4"})
        Me.CmbInputPKA.Location = New System.Drawing.Point(144, 296)
        Me.CmbInputPKA.Name = "CmbInputPKA"
        Me.CmbInputPKA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbInputPKA.Size = New System.Drawing.Size(106, 20)
        Me.CmbInputPKA.TabIndex = 46
        Me.CmbInputPKA.Visible = False
        '
        'TxtInputPKA
        '
        Me.TxtInputPKA.AcceptsReturn = True
        Me.TxtInputPKA.BackColor = System.Drawing.SystemColors.Window
        Me.TxtInputPKA.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtInputPKA.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtInputPKA.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtInputPKA.Location = New System.Drawing.Point(256, 296)
        Me.TxtInputPKA.MaxLength = 0
        Me.TxtInputPKA.Name = "TxtInputPKA"
        Me.TxtInputPKA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtInputPKA.Size = New System.Drawing.Size(106, 12)
        Me.TxtInputPKA.TabIndex = 45
        Me.TxtInputPKA.Text = "TxtInputPKA"
        Me.TxtInputPKA.Visible = False
        '
        'FrameHokan
        '
        Me.FrameHokan.BackColor = System.Drawing.SystemColors.Control
        Me.FrameHokan.Controls.Add(Me.CmbHokan)
        Me.FrameHokan.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FrameHokan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameHokan.Location = New System.Drawing.Point(3, 440)
        Me.FrameHokan.Name = "FrameHokan"
        Me.FrameHokan.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameHokan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameHokan.Size = New System.Drawing.Size(122, 45)
        Me.FrameHokan.TabIndex = 43
        Me.FrameHokan.TabStop = False
        Me.FrameHokan.Text = "複数軸同時移動"
        '
        'CmbHokan
        '
        Me.CmbHokan.BackColor = System.Drawing.SystemColors.Window
        Me.CmbHokan.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbHokan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbHokan.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbHokan.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbHokan.Items.AddRange(New Object() {"する", "しない"})
        Me.CmbHokan.Location = New System.Drawing.Point(21, 15)
        Me.CmbHokan.Name = "CmbHokan"
        Me.CmbHokan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbHokan.Size = New System.Drawing.Size(81, 20)
        Me.CmbHokan.TabIndex = 44
        '
        'FrameGraphic
        '
        Me.FrameGraphic.BackColor = System.Drawing.SystemColors.Control
        Me.FrameGraphic.Controls.Add(Me.CmdGraphicSet)
        Me.FrameGraphic.Controls.Add(Me._OptAxisCtlType_1)
        Me.FrameGraphic.Controls.Add(Me._OptAxisCtlType_0)
        Me.FrameGraphic.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameGraphic.Location = New System.Drawing.Point(132, 440)
        Me.FrameGraphic.Name = "FrameGraphic"
        Me.FrameGraphic.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameGraphic.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameGraphic.Size = New System.Drawing.Size(249, 45)
        Me.FrameGraphic.TabIndex = 39
        Me.FrameGraphic.TabStop = False
        Me.FrameGraphic.Text = "操作画面タイプ"
        '
        'CmdGraphicSet
        '
        Me.CmdGraphicSet.BackColor = System.Drawing.SystemColors.Control
        Me.CmdGraphicSet.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdGraphicSet.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdGraphicSet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdGraphicSet.Location = New System.Drawing.Point(160, 11)
        Me.CmdGraphicSet.Name = "CmdGraphicSet"
        Me.CmdGraphicSet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdGraphicSet.Size = New System.Drawing.Size(86, 30)
        Me.CmdGraphicSet.TabIndex = 42
        Me.CmdGraphicSet.Text = "グラフィック設定"
        Me.CmdGraphicSet.UseVisualStyleBackColor = False
        '
        '_OptAxisCtlType_1
        '
        Me._OptAxisCtlType_1.BackColor = System.Drawing.SystemColors.Control
        Me._OptAxisCtlType_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptAxisCtlType_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptAxisCtlType_1.Location = New System.Drawing.Point(72, 20)
        Me._OptAxisCtlType_1.Name = "_OptAxisCtlType_1"
        Me._OptAxisCtlType_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptAxisCtlType_1.Size = New System.Drawing.Size(81, 20)
        Me._OptAxisCtlType_1.TabIndex = 41
        Me._OptAxisCtlType_1.TabStop = True
        Me._OptAxisCtlType_1.Text = "グラフィック"
        Me._OptAxisCtlType_1.UseVisualStyleBackColor = False
        '
        '_OptAxisCtlType_0
        '
        Me._OptAxisCtlType_0.BackColor = System.Drawing.SystemColors.Control
        Me._OptAxisCtlType_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptAxisCtlType_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptAxisCtlType_0.Location = New System.Drawing.Point(8, 20)
        Me._OptAxisCtlType_0.Name = "_OptAxisCtlType_0"
        Me._OptAxisCtlType_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptAxisCtlType_0.Size = New System.Drawing.Size(65, 20)
        Me._OptAxisCtlType_0.TabIndex = 40
        Me._OptAxisCtlType_0.TabStop = True
        Me._OptAxisCtlType_0.Text = "通常"
        Me._OptAxisCtlType_0.UseVisualStyleBackColor = False
        '
        'TxtInputOMEC
        '
        Me.TxtInputOMEC.AcceptsReturn = True
        Me.TxtInputOMEC.BackColor = System.Drawing.SystemColors.Window
        Me.TxtInputOMEC.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtInputOMEC.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtInputOMEC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtInputOMEC.Location = New System.Drawing.Point(256, 248)
        Me.TxtInputOMEC.MaxLength = 0
        Me.TxtInputOMEC.Name = "TxtInputOMEC"
        Me.TxtInputOMEC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtInputOMEC.Size = New System.Drawing.Size(106, 12)
        Me.TxtInputOMEC.TabIndex = 38
        Me.TxtInputOMEC.Text = "TxtInputOMEC"
        Me.TxtInputOMEC.Visible = False
        '
        'CmbInputOMEC
        '
        Me.CmbInputOMEC.BackColor = System.Drawing.SystemColors.Window
        Me.CmbInputOMEC.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbInputOMEC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbInputOMEC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbInputOMEC.Items.AddRange(New Object() {"1", "2", "3", "4"})
        Me.CmbInputOMEC.Location = New System.Drawing.Point(144, 248)
        Me.CmbInputOMEC.Name = "CmbInputOMEC"
        Me.CmbInputOMEC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbInputOMEC.Size = New System.Drawing.Size(106, 20)
        Me.CmbInputOMEC.TabIndex = 37
        Me.CmbInputOMEC.Visible = False
        '
        'FrameInterval
        '
        Me.FrameInterval.BackColor = System.Drawing.SystemColors.Control
        Me.FrameInterval.Controls.Add(Me.TextInterval)
        Me.FrameInterval.Controls.Add(Me.Label9)
        Me.FrameInterval.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.FrameInterval.Location = New System.Drawing.Point(3, 488)
        Me.FrameInterval.Name = "FrameInterval"
        Me.FrameInterval.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameInterval.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameInterval.Size = New System.Drawing.Size(124, 40)
        Me.FrameInterval.TabIndex = 34
        Me.FrameInterval.TabStop = False
        Me.FrameInterval.Text = "ｲﾝﾀｰﾊﾞﾙ"
        '
        'TextInterval
        '
        Me.TextInterval.AcceptsReturn = True
        Me.TextInterval.BackColor = System.Drawing.SystemColors.Window
        Me.TextInterval.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextInterval.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextInterval.Location = New System.Drawing.Point(22, 15)
        Me.TextInterval.MaxLength = 4
        Me.TextInterval.Name = "TextInterval"
        Me.TextInterval.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextInterval.Size = New System.Drawing.Size(37, 19)
        Me.TextInterval.TabIndex = 24
        Me.TextInterval.Text = "9999"
        Me.TextInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(61, 17)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(49, 13)
        Me.Label9.TabIndex = 35
        Me.Label9.Text = "* 100ms"
        '
        'FrameMSHosei
        '
        Me.FrameMSHosei.BackColor = System.Drawing.SystemColors.Control
        Me.FrameMSHosei.Controls.Add(Me.TxtMSHosei)
        Me.FrameMSHosei.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameMSHosei.Location = New System.Drawing.Point(132, 488)
        Me.FrameMSHosei.Name = "FrameMSHosei"
        Me.FrameMSHosei.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameMSHosei.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameMSHosei.Size = New System.Drawing.Size(124, 40)
        Me.FrameMSHosei.TabIndex = 33
        Me.FrameMSHosei.TabStop = False
        Me.FrameMSHosei.Text = "ﾏｸﾞﾈｽｹｰﾙ補正値"
        '
        'TxtMSHosei
        '
        Me.TxtMSHosei.AcceptsReturn = True
        Me.TxtMSHosei.BackColor = System.Drawing.SystemColors.Window
        Me.TxtMSHosei.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtMSHosei.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtMSHosei.Location = New System.Drawing.Point(21, 15)
        Me.TxtMSHosei.MaxLength = 6
        Me.TxtMSHosei.Name = "TxtMSHosei"
        Me.TxtMSHosei.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtMSHosei.Size = New System.Drawing.Size(81, 19)
        Me.TxtMSHosei.TabIndex = 23
        Me.TxtMSHosei.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'FrameIOMode
        '
        Me.FrameIOMode.BackColor = System.Drawing.SystemColors.Control
        Me.FrameIOMode.Controls.Add(Me.CmbIOMode)
        Me.FrameIOMode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameIOMode.Location = New System.Drawing.Point(260, 352)
        Me.FrameIOMode.Name = "FrameIOMode"
        Me.FrameIOMode.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameIOMode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameIOMode.Size = New System.Drawing.Size(122, 40)
        Me.FrameIOMode.TabIndex = 32
        Me.FrameIOMode.TabStop = False
        Me.FrameIOMode.Text = "IO出力値"
        '
        'CmbIOMode
        '
        Me.CmbIOMode.BackColor = System.Drawing.SystemColors.Window
        Me.CmbIOMode.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbIOMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbIOMode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbIOMode.Items.AddRange(New Object() {"固定", "増加"})
        Me.CmbIOMode.Location = New System.Drawing.Point(21, 15)
        Me.CmbIOMode.Name = "CmbIOMode"
        Me.CmbIOMode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbIOMode.Size = New System.Drawing.Size(81, 20)
        Me.CmbIOMode.TabIndex = 19
        '
        'FrameIOSign
        '
        Me.FrameIOSign.BackColor = System.Drawing.SystemColors.Control
        Me.FrameIOSign.Controls.Add(Me.CmbIOSign)
        Me.FrameIOSign.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameIOSign.Location = New System.Drawing.Point(132, 352)
        Me.FrameIOSign.Name = "FrameIOSign"
        Me.FrameIOSign.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameIOSign.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameIOSign.Size = New System.Drawing.Size(122, 40)
        Me.FrameIOSign.TabIndex = 31
        Me.FrameIOSign.TabStop = False
        Me.FrameIOSign.Text = "IO出力"
        '
        'CmbIOSign
        '
        Me.CmbIOSign.BackColor = System.Drawing.SystemColors.Window
        Me.CmbIOSign.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbIOSign.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbIOSign.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbIOSign.Items.AddRange(New Object() {"0(しない)", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15"})
        Me.CmbIOSign.Location = New System.Drawing.Point(21, 15)
        Me.CmbIOSign.Name = "CmbIOSign"
        Me.CmbIOSign.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbIOSign.Size = New System.Drawing.Size(81, 20)
        Me.CmbIOSign.TabIndex = 18
        '
        'FrameTrigger
        '
        Me.FrameTrigger.BackColor = System.Drawing.SystemColors.Control
        Me.FrameTrigger.Controls.Add(Me.CmbTrigger)
        Me.FrameTrigger.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameTrigger.Location = New System.Drawing.Point(3, 352)
        Me.FrameTrigger.Name = "FrameTrigger"
        Me.FrameTrigger.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameTrigger.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameTrigger.Size = New System.Drawing.Size(122, 40)
        Me.FrameTrigger.TabIndex = 30
        Me.FrameTrigger.TabStop = False
        Me.FrameTrigger.Text = "ﾄﾘｶﾞ出力"
        '
        'CmbTrigger
        '
        Me.CmbTrigger.BackColor = System.Drawing.SystemColors.Window
        Me.CmbTrigger.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbTrigger.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTrigger.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbTrigger.Items.AddRange(New Object() {"出力する", "出力しない"})
        Me.CmbTrigger.Location = New System.Drawing.Point(21, 15)
        Me.CmbTrigger.Name = "CmbTrigger"
        Me.CmbTrigger.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbTrigger.Size = New System.Drawing.Size(81, 20)
        Me.CmbTrigger.TabIndex = 17
        '
        'TxtInputMS
        '
        Me.TxtInputMS.AcceptsReturn = True
        Me.TxtInputMS.BackColor = System.Drawing.SystemColors.Window
        Me.TxtInputMS.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtInputMS.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtInputMS.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtInputMS.Location = New System.Drawing.Point(253, 200)
        Me.TxtInputMS.MaxLength = 0
        Me.TxtInputMS.Name = "TxtInputMS"
        Me.TxtInputMS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtInputMS.Size = New System.Drawing.Size(106, 12)
        Me.TxtInputMS.TabIndex = 15
        Me.TxtInputMS.Text = "TxtInputMS"
        Me.TxtInputMS.Visible = False
        '
        'CmbInputMS
        '
        Me.CmbInputMS.BackColor = System.Drawing.SystemColors.Window
        Me.CmbInputMS.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbInputMS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbInputMS.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbInputMS.Items.AddRange(New Object() {"1", "2", "3", "4"})
        Me.CmbInputMS.Location = New System.Drawing.Point(141, 200)
        Me.CmbInputMS.Name = "CmbInputMS"
        Me.CmbInputMS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbInputMS.Size = New System.Drawing.Size(106, 20)
        Me.CmbInputMS.TabIndex = 14
        Me.CmbInputMS.Visible = False
        '
        'CmbInput2XX
        '
        Me.CmbInput2XX.BackColor = System.Drawing.SystemColors.Window
        Me.CmbInput2XX.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbInput2XX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbInput2XX.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbInput2XX.Items.AddRange(New Object() {"1", "2", "3", "4"})
        Me.CmbInput2XX.Location = New System.Drawing.Point(141, 152)
        Me.CmbInput2XX.Name = "CmbInput2XX"
        Me.CmbInput2XX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbInput2XX.Size = New System.Drawing.Size(106, 20)
        Me.CmbInput2XX.TabIndex = 11
        Me.CmbInput2XX.Visible = False
        '
        'TxtInput2XX
        '
        Me.TxtInput2XX.AcceptsReturn = True
        Me.TxtInput2XX.BackColor = System.Drawing.SystemColors.Window
        Me.TxtInput2XX.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtInput2XX.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtInput2XX.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtInput2XX.Location = New System.Drawing.Point(253, 152)
        Me.TxtInput2XX.MaxLength = 0
        Me.TxtInput2XX.Name = "TxtInput2XX"
        Me.TxtInput2XX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtInput2XX.Size = New System.Drawing.Size(106, 12)
        Me.TxtInput2XX.TabIndex = 12
        Me.TxtInput2XX.Text = "TxtInput2XX"
        Me.TxtInput2XX.Visible = False
        '
        'TxtInput102
        '
        Me.TxtInput102.AcceptsReturn = True
        Me.TxtInput102.BackColor = System.Drawing.SystemColors.Window
        Me.TxtInput102.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtInput102.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtInput102.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtInput102.Location = New System.Drawing.Point(253, 101)
        Me.TxtInput102.MaxLength = 0
        Me.TxtInput102.Name = "TxtInput102"
        Me.TxtInput102.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtInput102.Size = New System.Drawing.Size(106, 12)
        Me.TxtInput102.TabIndex = 9
        Me.TxtInput102.Text = "TxtInput102"
        Me.TxtInput102.Visible = False
        '
        'CmbInput102
        '
        Me.CmbInput102.BackColor = System.Drawing.SystemColors.Window
        Me.CmbInput102.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbInput102.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbInput102.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbInput102.Items.AddRange(New Object() {"1", "2", "3", "4"})
        Me.CmbInput102.Location = New System.Drawing.Point(141, 101)
        Me.CmbInput102.Name = "CmbInput102"
        Me.CmbInput102.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbInput102.Size = New System.Drawing.Size(106, 20)
        Me.CmbInput102.TabIndex = 8
        Me.CmbInput102.Visible = False
        '
        'CmbInputCSG
        '
        Me.CmbInputCSG.BackColor = System.Drawing.SystemColors.Window
        Me.CmbInputCSG.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbInputCSG.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbInputCSG.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbInputCSG.Items.AddRange(New Object() {"1", "2", "3", "4"})
        Me.CmbInputCSG.Location = New System.Drawing.Point(141, 56)
        Me.CmbInputCSG.Name = "CmbInputCSG"
        Me.CmbInputCSG.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbInputCSG.Size = New System.Drawing.Size(106, 20)
        Me.CmbInputCSG.TabIndex = 5
        Me.CmbInputCSG.Visible = False
        '
        'TxtInputCSG
        '
        Me.TxtInputCSG.AcceptsReturn = True
        Me.TxtInputCSG.BackColor = System.Drawing.SystemColors.Window
        Me.TxtInputCSG.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtInputCSG.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtInputCSG.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtInputCSG.Location = New System.Drawing.Point(253, 56)
        Me.TxtInputCSG.MaxLength = 0
        Me.TxtInputCSG.Name = "TxtInputCSG"
        Me.TxtInputCSG.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtInputCSG.Size = New System.Drawing.Size(106, 12)
        Me.TxtInputCSG.TabIndex = 6
        Me.TxtInputCSG.Text = "TxtInputCSG"
        Me.TxtInputCSG.Visible = False
        '
        'TxtInputMINI
        '
        Me.TxtInputMINI.AcceptsReturn = True
        Me.TxtInputMINI.BackColor = System.Drawing.SystemColors.Window
        Me.TxtInputMINI.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtInputMINI.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtInputMINI.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtInputMINI.Location = New System.Drawing.Point(256, 8)
        Me.TxtInputMINI.MaxLength = 0
        Me.TxtInputMINI.Name = "TxtInputMINI"
        Me.TxtInputMINI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtInputMINI.Size = New System.Drawing.Size(106, 12)
        Me.TxtInputMINI.TabIndex = 3
        Me.TxtInputMINI.Text = "TxtInputMINI"
        Me.TxtInputMINI.Visible = False
        '
        'CmbInputMINI
        '
        Me.CmbInputMINI.BackColor = System.Drawing.SystemColors.Window
        Me.CmbInputMINI.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbInputMINI.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbInputMINI.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbInputMINI.Items.AddRange(New Object() {"1", "2", "3", "4"})
        Me.CmbInputMINI.Location = New System.Drawing.Point(144, 8)
        Me.CmbInputMINI.Name = "CmbInputMINI"
        Me.CmbInputMINI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbInputMINI.Size = New System.Drawing.Size(106, 20)
        Me.CmbInputMINI.TabIndex = 2
        Me.CmbInputMINI.Visible = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.TextCmdTimeOut)
        Me.Frame2.Controls.Add(Me._Label1_1)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(132, 396)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(124, 40)
        Me.Frame2.TabIndex = 28
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "ｺﾏﾝﾄﾞ確認ﾀｲﾑｱｳﾄ"
        '
        'TextCmdTimeOut
        '
        Me.TextCmdTimeOut.AcceptsReturn = True
        Me.TextCmdTimeOut.BackColor = System.Drawing.SystemColors.Window
        Me.TextCmdTimeOut.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextCmdTimeOut.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextCmdTimeOut.Location = New System.Drawing.Point(21, 18)
        Me.TextCmdTimeOut.MaxLength = 5
        Me.TextCmdTimeOut.Name = "TextCmdTimeOut"
        Me.TextCmdTimeOut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextCmdTimeOut.Size = New System.Drawing.Size(81, 19)
        Me.TextCmdTimeOut.TabIndex = 21
        Me.TextCmdTimeOut.Text = "30"
        Me.TextCmdTimeOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_Label1_1
        '
        Me._Label1_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_1.Location = New System.Drawing.Point(104, 21)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(12, 10)
        Me._Label1_1.TabIndex = 29
        Me._Label1_1.Text = "s"
        '
        'FrameAnsMode
        '
        Me.FrameAnsMode.BackColor = System.Drawing.SystemColors.Control
        Me.FrameAnsMode.Controls.Add(Me.CmbAnsMode)
        Me.FrameAnsMode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameAnsMode.Location = New System.Drawing.Point(260, 396)
        Me.FrameAnsMode.Name = "FrameAnsMode"
        Me.FrameAnsMode.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameAnsMode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameAnsMode.Size = New System.Drawing.Size(122, 40)
        Me.FrameAnsMode.TabIndex = 27
        Me.FrameAnsMode.TabStop = False
        Me.FrameAnsMode.Text = "通信ﾌﾟﾛﾄｺﾙ"
        '
        'CmbAnsMode
        '
        Me.CmbAnsMode.BackColor = System.Drawing.SystemColors.Window
        Me.CmbAnsMode.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbAnsMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbAnsMode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbAnsMode.Location = New System.Drawing.Point(21, 15)
        Me.CmbAnsMode.Name = "CmbAnsMode"
        Me.CmbAnsMode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbAnsMode.Size = New System.Drawing.Size(81, 20)
        Me.CmbAnsMode.TabIndex = 22
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.TextStopTimeOut)
        Me.Frame1.Controls.Add(Me._Label1_0)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(3, 396)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(122, 40)
        Me.Frame1.TabIndex = 25
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "停止確認ﾀｲﾑｱｳﾄ"
        '
        'TextStopTimeOut
        '
        Me.TextStopTimeOut.AcceptsReturn = True
        Me.TextStopTimeOut.BackColor = System.Drawing.SystemColors.Window
        Me.TextStopTimeOut.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextStopTimeOut.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextStopTimeOut.Location = New System.Drawing.Point(21, 16)
        Me.TextStopTimeOut.MaxLength = 5
        Me.TextStopTimeOut.Name = "TextStopTimeOut"
        Me.TextStopTimeOut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextStopTimeOut.Size = New System.Drawing.Size(81, 19)
        Me.TextStopTimeOut.TabIndex = 20
        Me.TextStopTimeOut.Text = "60"
        Me.TextStopTimeOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_Label1_0
        '
        Me._Label1_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_0.Location = New System.Drawing.Point(104, 21)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_0.Size = New System.Drawing.Size(12, 10)
        Me._Label1_0.TabIndex = 26
        Me._Label1_0.Text = "s"
        '
        'CancelButton_Renamed
        '
        Me.CancelButton_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton_Renamed.Location = New System.Drawing.Point(307, 496)
        Me.CancelButton_Renamed.Name = "CancelButton_Renamed"
        Me.CancelButton_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton_Renamed.Size = New System.Drawing.Size(73, 35)
        Me.CancelButton_Renamed.TabIndex = 0
        Me.CancelButton_Renamed.Text = "ｷｬﾝｾﾙ"
        Me.CancelButton_Renamed.UseVisualStyleBackColor = False
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(232, 496)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OKButton.Size = New System.Drawing.Size(73, 35)
        Me.OKButton.TabIndex = 1
        Me.OKButton.Text = "設定"
        Me.OKButton.UseVisualStyleBackColor = False
        '
        'FGridMINI
        '
        Me.FGridMINI.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FGridMINI.Location = New System.Drawing.Point(3, 3)
        Me.FGridMINI.Name = "FGridMINI"
        Me.FGridMINI.RowTemplate.Height = 21
        Me.FGridMINI.Size = New System.Drawing.Size(379, 41)
        Me.FGridMINI.TabIndex = 48
        '
        'FGridCSG
        '
        Me.FGridCSG.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FGridCSG.Location = New System.Drawing.Point(3, 48)
        Me.FGridCSG.Name = "FGridCSG"
        Me.FGridCSG.RowTemplate.Height = 21
        Me.FGridCSG.Size = New System.Drawing.Size(379, 41)
        Me.FGridCSG.TabIndex = 20
        '
        'FGrid102
        '
        Me.FGrid102.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FGrid102.Location = New System.Drawing.Point(3, 96)
        Me.FGrid102.Name = "FGrid102"
        Me.FGrid102.RowTemplate.Height = 21
        Me.FGrid102.Size = New System.Drawing.Size(379, 41)
        Me.FGrid102.TabIndex = 49
        '
        'FGrid2XX
        '
        Me.FGrid2XX.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FGrid2XX.Location = New System.Drawing.Point(3, 143)
        Me.FGrid2XX.Name = "FGrid2XX"
        Me.FGrid2XX.RowTemplate.Height = 21
        Me.FGrid2XX.Size = New System.Drawing.Size(379, 41)
        Me.FGrid2XX.TabIndex = 50
        '
        'FGridMS
        '
        Me.FGridMS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FGridMS.Location = New System.Drawing.Point(3, 192)
        Me.FGridMS.Name = "FGridMS"
        Me.FGridMS.RowTemplate.Height = 21
        Me.FGridMS.Size = New System.Drawing.Size(379, 41)
        Me.FGridMS.TabIndex = 51
        '
        'FGridOMEC
        '
        Me.FGridOMEC.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FGridOMEC.Location = New System.Drawing.Point(3, 239)
        Me.FGridOMEC.Name = "FGridOMEC"
        Me.FGridOMEC.RowTemplate.Height = 21
        Me.FGridOMEC.Size = New System.Drawing.Size(379, 41)
        Me.FGridOMEC.TabIndex = 52
        '
        'FGridPKA
        '
        Me.FGridPKA.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FGridPKA.Location = New System.Drawing.Point(3, 288)
        Me.FGridPKA.Name = "FGridPKA"
        Me.FGridPKA.RowTemplate.Height = 21
        Me.FGridPKA.Size = New System.Drawing.Size(379, 41)
        Me.FGridPKA.TabIndex = 53
        '
        'CmbInputECC
        '
        Me.CmbInputECC.BackColor = System.Drawing.SystemColors.Window
        Me.CmbInputECC.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbInputECC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbInputECC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbInputECC.Items.AddRange(New Object() {"1", "2", "3", "4"})
        Me.CmbInputECC.Location = New System.Drawing.Point(144, 322)
        Me.CmbInputECC.Name = "CmbInputECC"
        Me.CmbInputECC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbInputECC.Size = New System.Drawing.Size(106, 20)
        Me.CmbInputECC.TabIndex = 55
        Me.CmbInputECC.Visible = False
        '
        'TxtInputECC
        '
        Me.TxtInputECC.AcceptsReturn = True
        Me.TxtInputECC.BackColor = System.Drawing.SystemColors.Window
        Me.TxtInputECC.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtInputECC.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtInputECC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtInputECC.Location = New System.Drawing.Point(256, 322)
        Me.TxtInputECC.MaxLength = 0
        Me.TxtInputECC.Name = "TxtInputECC"
        Me.TxtInputECC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtInputECC.Size = New System.Drawing.Size(106, 12)
        Me.TxtInputECC.TabIndex = 54
        Me.TxtInputECC.Text = "TxtInputECC"
        Me.TxtInputECC.Visible = False
        '
        'FGridECC
        '
        Me.FGridECC.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FGridECC.Location = New System.Drawing.Point(3, 314)
        Me.FGridECC.Name = "FGridECC"
        Me.FGridECC.RowTemplate.Height = 21
        Me.FGridECC.Size = New System.Drawing.Size(379, 41)
        Me.FGridECC.TabIndex = 56
        '
        'GroupStopType
        '
        Me.GroupStopType.Controls.Add(Me.RadioStopType_2)
        Me.GroupStopType.Controls.Add(Me.LabelStopType_1_Unit)
        Me.GroupStopType.Controls.Add(Me.TxtStpTimeout)
        Me.GroupStopType.Controls.Add(Me.LabelStopType_1)
        Me.GroupStopType.Controls.Add(Me.RadioStopType_1)
        Me.GroupStopType.Controls.Add(Me.LabelStopType_0_Unit)
        Me.GroupStopType.Controls.Add(Me.TextRange)
        Me.GroupStopType.Controls.Add(Me.LabelStopType_0)
        Me.GroupStopType.Controls.Add(Me.RadioStopType_0)
        Me.GroupStopType.Location = New System.Drawing.Point(12, 200)
        Me.GroupStopType.Name = "GroupStopType"
        Me.GroupStopType.Size = New System.Drawing.Size(378, 116)
        Me.GroupStopType.TabIndex = 57
        Me.GroupStopType.TabStop = False
        Me.GroupStopType.Text = "Stop confirmation type"
        '
        'RadioStopType_2
        '
        Me.RadioStopType_2.AutoSize = True
        Me.RadioStopType_2.Location = New System.Drawing.Point(17, 94)
        Me.RadioStopType_2.Name = "RadioStopType_2"
        Me.RadioStopType_2.Size = New System.Drawing.Size(196, 16)
        Me.RadioStopType_2.TabIndex = 16
        Me.RadioStopType_2.TabStop = True
        Me.RadioStopType_2.Text = "Wait until a stop button is pushed"
        Me.RadioStopType_2.UseVisualStyleBackColor = True
        '
        'LabelStopType_1_Unit
        '
        Me.LabelStopType_1_Unit.AutoSize = True
        Me.LabelStopType_1_Unit.Location = New System.Drawing.Point(235, 73)
        Me.LabelStopType_1_Unit.Name = "LabelStopType_1_Unit"
        Me.LabelStopType_1_Unit.Size = New System.Drawing.Size(23, 12)
        Me.LabelStopType_1_Unit.TabIndex = 15
        Me.LabelStopType_1_Unit.Text = "sec"
        '
        'TxtStpTimeout
        '
        Me.TxtStpTimeout.AcceptsReturn = True
        Me.TxtStpTimeout.BackColor = System.Drawing.SystemColors.Window
        Me.TxtStpTimeout.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtStpTimeout.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtStpTimeout.Location = New System.Drawing.Point(180, 70)
        Me.TxtStpTimeout.MaxLength = 3
        Me.TxtStpTimeout.Name = "TxtStpTimeout"
        Me.TxtStpTimeout.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtStpTimeout.Size = New System.Drawing.Size(49, 19)
        Me.TxtStpTimeout.TabIndex = 14
        Me.TxtStpTimeout.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelStopType_1
        '
        Me.LabelStopType_1.AutoSize = True
        Me.LabelStopType_1.Location = New System.Drawing.Point(35, 73)
        Me.LabelStopType_1.Name = "LabelStopType_1"
        Me.LabelStopType_1.Size = New System.Drawing.Size(123, 12)
        Me.LabelStopType_1.TabIndex = 13
        Me.LabelStopType_1.Text = "Stop confirmation time:"
        '
        'RadioStopType_1
        '
        Me.RadioStopType_1.AutoSize = True
        Me.RadioStopType_1.Location = New System.Drawing.Point(17, 54)
        Me.RadioStopType_1.Name = "RadioStopType_1"
        Me.RadioStopType_1.Size = New System.Drawing.Size(190, 16)
        Me.RadioStopType_1.TabIndex = 12
        Me.RadioStopType_1.TabStop = True
        Me.RadioStopType_1.Text = "Wait until stop confirmation time"
        Me.RadioStopType_1.UseVisualStyleBackColor = True
        '
        'LabelStopType_0_Unit
        '
        Me.LabelStopType_0_Unit.AutoSize = True
        Me.LabelStopType_0_Unit.Location = New System.Drawing.Point(235, 34)
        Me.LabelStopType_0_Unit.Name = "LabelStopType_0_Unit"
        Me.LabelStopType_0_Unit.Size = New System.Drawing.Size(101, 12)
        Me.LabelStopType_0_Unit.TabIndex = 11
        Me.LabelStopType_0_Unit.Text = "(um or millidegree)"
        '
        'TextRange
        '
        Me.TextRange.AcceptsReturn = True
        Me.TextRange.BackColor = System.Drawing.SystemColors.Window
        Me.TextRange.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextRange.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextRange.Location = New System.Drawing.Point(180, 31)
        Me.TextRange.MaxLength = 5
        Me.TextRange.Name = "TextRange"
        Me.TextRange.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextRange.Size = New System.Drawing.Size(49, 19)
        Me.TextRange.TabIndex = 10
        Me.TextRange.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelStopType_0
        '
        Me.LabelStopType_0.AutoSize = True
        Me.LabelStopType_0.Location = New System.Drawing.Point(35, 35)
        Me.LabelStopType_0.Name = "LabelStopType_0"
        Me.LabelStopType_0.Size = New System.Drawing.Size(94, 12)
        Me.LabelStopType_0.TabIndex = 9
        Me.LabelStopType_0.Text = "In-position range:"
        '
        'RadioStopType_0
        '
        Me.RadioStopType_0.AutoSize = True
        Me.RadioStopType_0.Location = New System.Drawing.Point(17, 15)
        Me.RadioStopType_0.Name = "RadioStopType_0"
        Me.RadioStopType_0.Size = New System.Drawing.Size(212, 16)
        Me.RadioStopType_0.TabIndex = 8
        Me.RadioStopType_0.TabStop = True
        Me.RadioStopType_0.Text = "Wait until enter the in-position range"
        Me.RadioStopType_0.UseVisualStyleBackColor = True
        '
        'CmbInputRMC
        '
        Me.CmbInputRMC.BackColor = System.Drawing.SystemColors.Window
        Me.CmbInputRMC.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbInputRMC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbInputRMC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbInputRMC.Items.AddRange(New Object() {"1", "2", "3", "4"})
        Me.CmbInputRMC.Location = New System.Drawing.Point(144, 35)
        Me.CmbInputRMC.Name = "CmbInputRMC"
        Me.CmbInputRMC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbInputRMC.Size = New System.Drawing.Size(106, 20)
        Me.CmbInputRMC.TabIndex = 59
        Me.CmbInputRMC.Visible = False
        '
        'TxtInputRMC
        '
        Me.TxtInputRMC.AcceptsReturn = True
        Me.TxtInputRMC.BackColor = System.Drawing.SystemColors.Window
        Me.TxtInputRMC.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtInputRMC.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtInputRMC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtInputRMC.Location = New System.Drawing.Point(256, 35)
        Me.TxtInputRMC.MaxLength = 0
        Me.TxtInputRMC.Name = "TxtInputRMC"
        Me.TxtInputRMC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtInputRMC.Size = New System.Drawing.Size(106, 12)
        Me.TxtInputRMC.TabIndex = 58
        Me.TxtInputRMC.Text = "TxtInputRMC"
        Me.TxtInputRMC.Visible = False
        '
        'FGridRMC
        '
        Me.FGridRMC.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FGridRMC.Location = New System.Drawing.Point(3, 27)
        Me.FGridRMC.Name = "FGridRMC"
        Me.FGridRMC.RowTemplate.Height = 21
        Me.FGridRMC.Size = New System.Drawing.Size(379, 41)
        Me.FGridRMC.TabIndex = 60
        '
        'FGridFC
        '
        Me.FGridFC.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FGridFC.Location = New System.Drawing.Point(3, 105)
        Me.FGridFC.Name = "FGridFC"
        Me.FGridFC.RowTemplate.Height = 21
        Me.FGridFC.Size = New System.Drawing.Size(379, 41)
        Me.FGridFC.TabIndex = 61
        '
        'CmbInputFC
        '
        Me.CmbInputFC.BackColor = System.Drawing.SystemColors.Window
        Me.CmbInputFC.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbInputFC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbInputFC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbInputFC.Items.AddRange(New Object() {"1", "2", "3", "4"})
        Me.CmbInputFC.Location = New System.Drawing.Point(140, 117)
        Me.CmbInputFC.Name = "CmbInputFC"
        Me.CmbInputFC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbInputFC.Size = New System.Drawing.Size(106, 20)
        Me.CmbInputFC.TabIndex = 62
        Me.CmbInputFC.Visible = False
        '
        'TxtInputFC
        '
        Me.TxtInputFC.AcceptsReturn = True
        Me.TxtInputFC.BackColor = System.Drawing.SystemColors.Window
        Me.TxtInputFC.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtInputFC.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtInputFC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtInputFC.Location = New System.Drawing.Point(252, 117)
        Me.TxtInputFC.MaxLength = 0
        Me.TxtInputFC.Name = "TxtInputFC"
        Me.TxtInputFC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtInputFC.Size = New System.Drawing.Size(106, 12)
        Me.TxtInputFC.TabIndex = 63
        Me.TxtInputFC.Text = "TextBox1"
        Me.TxtInputFC.Visible = False
        '
        'DeviceControllerDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(394, 539)
        Me.Controls.Add(Me.TxtInputFC)
        Me.Controls.Add(Me.CmbInputFC)
        Me.Controls.Add(Me.FGridFC)
        Me.Controls.Add(Me.CmbInputRMC)
        Me.Controls.Add(Me.TxtInputRMC)
        Me.Controls.Add(Me.FGridRMC)
        Me.Controls.Add(Me.GroupStopType)
        Me.Controls.Add(Me.CmbInputECC)
        Me.Controls.Add(Me.TxtInputECC)
        Me.Controls.Add(Me.FGridECC)
        Me.Controls.Add(Me.CmbInputPKA)
        Me.Controls.Add(Me.TxtInputPKA)
        Me.Controls.Add(Me.FrameHokan)
        Me.Controls.Add(Me.FrameGraphic)
        Me.Controls.Add(Me.TxtInputOMEC)
        Me.Controls.Add(Me.CmbInputOMEC)
        Me.Controls.Add(Me.FrameInterval)
        Me.Controls.Add(Me.FrameMSHosei)
        Me.Controls.Add(Me.FrameIOMode)
        Me.Controls.Add(Me.FrameIOSign)
        Me.Controls.Add(Me.FrameTrigger)
        Me.Controls.Add(Me.TxtInputMS)
        Me.Controls.Add(Me.CmbInputMS)
        Me.Controls.Add(Me.CmbInput2XX)
        Me.Controls.Add(Me.TxtInput2XX)
        Me.Controls.Add(Me.TxtInput102)
        Me.Controls.Add(Me.CmbInput102)
        Me.Controls.Add(Me.CmbInputCSG)
        Me.Controls.Add(Me.TxtInputCSG)
        Me.Controls.Add(Me.TxtInputMINI)
        Me.Controls.Add(Me.CmbInputMINI)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.FrameAnsMode)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.CancelButton_Renamed)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.FGridMINI)
        Me.Controls.Add(Me.FGridCSG)
        Me.Controls.Add(Me.FGrid102)
        Me.Controls.Add(Me.FGrid2XX)
        Me.Controls.Add(Me.FGridMS)
        Me.Controls.Add(Me.FGridOMEC)
        Me.Controls.Add(Me.FGridPKA)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(184, 250)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DeviceControllerDialog"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ステージコントローラの動作設定"
        Me.FrameHokan.ResumeLayout(False)
        Me.FrameGraphic.ResumeLayout(False)
        Me.FrameInterval.ResumeLayout(False)
        Me.FrameInterval.PerformLayout()
        Me.FrameMSHosei.ResumeLayout(False)
        Me.FrameMSHosei.PerformLayout()
        Me.FrameIOMode.ResumeLayout(False)
        Me.FrameIOSign.ResumeLayout(False)
        Me.FrameTrigger.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.FrameAnsMode.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.FGridMINI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FGridCSG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FGrid102, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FGrid2XX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FGridMS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FGridOMEC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FGridPKA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FGridECC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupStopType.ResumeLayout(False)
        Me.GroupStopType.PerformLayout()
        CType(Me.FGridRMC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FGridFC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
