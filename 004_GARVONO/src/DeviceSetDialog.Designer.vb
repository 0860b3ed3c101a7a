<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class DeviceSetDialog
#Region "Windows フォーム デザイナで生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub
	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents TextController As System.Windows.Forms.TextBox
	Public WithEvents Frame6 As System.Windows.Forms.GroupBox
	Public WithEvents CommandTest As System.Windows.Forms.Button
	Public WithEvents CommandSet As System.Windows.Forms.Button
	Public WithEvents CommandComm As System.Windows.Forms.Button
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents _PictureState_2 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureState_1 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureState_0 As System.Windows.Forms.PictureBox
	Public WithEvents Frame5 As System.Windows.Forms.GroupBox
	Public WithEvents ComboComm As System.Windows.Forms.ComboBox
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	Public WithEvents _IFOption_0 As System.Windows.Forms.RadioButton
	Public WithEvents _IFOption_1 As System.Windows.Forms.RadioButton
	Public WithEvents _IFOption_2 As System.Windows.Forms.RadioButton
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents TextDev As System.Windows.Forms.TextBox
	Public WithEvents ComboSeigyo As System.Windows.Forms.ComboBox
	Public WithEvents ComboDev As System.Windows.Forms.ComboBox
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents CancelButton_Renamed As System.Windows.Forms.Button
	Public WithEvents OKButton As System.Windows.Forms.Button
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DeviceSetDialog))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame6 = New System.Windows.Forms.GroupBox
        Me.TextController = New System.Windows.Forms.TextBox
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.CommandTest = New System.Windows.Forms.Button
        Me.CommandSet = New System.Windows.Forms.Button
        Me.CommandComm = New System.Windows.Forms.Button
        Me.Frame5 = New System.Windows.Forms.GroupBox
        Me._PictureState_2 = New System.Windows.Forms.PictureBox
        Me._PictureState_1 = New System.Windows.Forms.PictureBox
        Me._PictureState_0 = New System.Windows.Forms.PictureBox
        Me.Frame4 = New System.Windows.Forms.GroupBox
        Me.LblExtDevPort = New System.Windows.Forms.Label
        Me.ComboComm = New System.Windows.Forms.ComboBox
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.LblExtDev = New System.Windows.Forms.Label
        Me._IFOption_3 = New System.Windows.Forms.RadioButton
        Me._IFOption_0 = New System.Windows.Forms.RadioButton
        Me._IFOption_1 = New System.Windows.Forms.RadioButton
        Me._IFOption_2 = New System.Windows.Forms.RadioButton
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.ComboKido = New System.Windows.Forms.ComboBox
        Me.TextDev = New System.Windows.Forms.TextBox
        Me.ComboSeigyo = New System.Windows.Forms.ComboBox
        Me.ComboDev = New System.Windows.Forms.ComboBox
        Me.CancelButton_Renamed = New System.Windows.Forms.Button
        Me.OKButton = New System.Windows.Forms.Button
        Me.GroupBoxAlias = New System.Windows.Forms.GroupBox
        Me.TextDevAlias = New System.Windows.Forms.TextBox
        Me.Frame6.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame5.SuspendLayout()
        CType(Me._PictureState_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureState_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureState_0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame4.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.GroupBoxAlias.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.TextController)
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(148, 40)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(97, 43)
        Me.Frame6.TabIndex = 19
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "名称"
        Me.Frame6.Visible = False
        '
        'TextController
        '
        Me.TextController.AcceptsReturn = True
        Me.TextController.BackColor = System.Drawing.SystemColors.Window
        Me.TextController.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextController.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextController.Location = New System.Drawing.Point(4, 15)
        Me.TextController.MaxLength = 0
        Me.TextController.Name = "TextController"
        Me.TextController.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextController.Size = New System.Drawing.Size(89, 19)
        Me.TextController.TabIndex = 20
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.CommandTest)
        Me.Frame1.Controls.Add(Me.CommandSet)
        Me.Frame1.Controls.Add(Me.CommandComm)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(3, 200)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(299, 58)
        Me.Frame1.TabIndex = 14
        Me.Frame1.TabStop = False
        '
        'CommandTest
        '
        Me.CommandTest.BackColor = System.Drawing.SystemColors.Control
        Me.CommandTest.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandTest.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandTest.Location = New System.Drawing.Point(209, 15)
        Me.CommandTest.Name = "CommandTest"
        Me.CommandTest.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandTest.Size = New System.Drawing.Size(73, 34)
        Me.CommandTest.TabIndex = 17
        Me.CommandTest.Text = "通信テスト"
        Me.CommandTest.UseVisualStyleBackColor = False
        '
        'CommandSet
        '
        Me.CommandSet.BackColor = System.Drawing.SystemColors.Control
        Me.CommandSet.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandSet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandSet.Location = New System.Drawing.Point(110, 15)
        Me.CommandSet.Name = "CommandSet"
        Me.CommandSet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandSet.Size = New System.Drawing.Size(73, 34)
        Me.CommandSet.TabIndex = 16
        Me.CommandSet.Text = "動作設定"
        Me.CommandSet.UseVisualStyleBackColor = False
        '
        'CommandComm
        '
        Me.CommandComm.BackColor = System.Drawing.SystemColors.Control
        Me.CommandComm.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandComm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandComm.Location = New System.Drawing.Point(12, 15)
        Me.CommandComm.Name = "CommandComm"
        Me.CommandComm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandComm.Size = New System.Drawing.Size(73, 34)
        Me.CommandComm.TabIndex = 15
        Me.CommandComm.Text = "通信設定"
        Me.CommandComm.UseVisualStyleBackColor = False
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me._PictureState_2)
        Me.Frame5.Controls.Add(Me._PictureState_1)
        Me.Frame5.Controls.Add(Me._PictureState_0)
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(172, 51)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(130, 143)
        Me.Frame5.TabIndex = 10
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "通信状態"
        '
        '_PictureState_2
        '
        Me._PictureState_2.BackColor = System.Drawing.SystemColors.Window
        Me._PictureState_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureState_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureState_2.Image = CType(resources.GetObject("_PictureState_2.Image"), System.Drawing.Image)
        Me._PictureState_2.Location = New System.Drawing.Point(15, 34)
        Me._PictureState_2.Name = "_PictureState_2"
        Me._PictureState_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureState_2.Size = New System.Drawing.Size(100, 82)
        Me._PictureState_2.TabIndex = 13
        Me._PictureState_2.TabStop = False
        '
        '_PictureState_1
        '
        Me._PictureState_1.BackColor = System.Drawing.SystemColors.Window
        Me._PictureState_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureState_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureState_1.Image = CType(resources.GetObject("_PictureState_1.Image"), System.Drawing.Image)
        Me._PictureState_1.Location = New System.Drawing.Point(15, 34)
        Me._PictureState_1.Name = "_PictureState_1"
        Me._PictureState_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureState_1.Size = New System.Drawing.Size(100, 82)
        Me._PictureState_1.TabIndex = 12
        Me._PictureState_1.TabStop = False
        '
        '_PictureState_0
        '
        Me._PictureState_0.BackColor = System.Drawing.SystemColors.Window
        Me._PictureState_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureState_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureState_0.Image = CType(resources.GetObject("_PictureState_0.Image"), System.Drawing.Image)
        Me._PictureState_0.Location = New System.Drawing.Point(15, 34)
        Me._PictureState_0.Name = "_PictureState_0"
        Me._PictureState_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureState_0.Size = New System.Drawing.Size(100, 82)
        Me._PictureState_0.TabIndex = 11
        Me._PictureState_0.TabStop = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.LblExtDevPort)
        Me.Frame4.Controls.Add(Me.ComboComm)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(3, 152)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(139, 43)
        Me.Frame4.TabIndex = 8
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "接続先"
        '
        'LblExtDevPort
        '
        Me.LblExtDevPort.AutoSize = True
        Me.LblExtDevPort.Location = New System.Drawing.Point(100, 18)
        Me.LblExtDevPort.Name = "LblExtDevPort"
        Me.LblExtDevPort.Size = New System.Drawing.Size(29, 12)
        Me.LblExtDevPort.TabIndex = 23
        Me.LblExtDevPort.Text = "----"
        '
        'ComboComm
        '
        Me.ComboComm.BackColor = System.Drawing.Color.White
        Me.ComboComm.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboComm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboComm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboComm.Location = New System.Drawing.Point(30, 15)
        Me.ComboComm.Name = "ComboComm"
        Me.ComboComm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboComm.Size = New System.Drawing.Size(82, 20)
        Me.ComboComm.TabIndex = 9
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.LblExtDev)
        Me.Frame3.Controls.Add(Me._IFOption_3)
        Me.Frame3.Controls.Add(Me._IFOption_0)
        Me.Frame3.Controls.Add(Me._IFOption_1)
        Me.Frame3.Controls.Add(Me._IFOption_2)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(3, 51)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(139, 97)
        Me.Frame3.TabIndex = 4
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "ｲﾝﾀｰﾌｪｲｽ"
        '
        'LblExtDev
        '
        Me.LblExtDev.AutoSize = True
        Me.LblExtDev.Location = New System.Drawing.Point(82, 55)
        Me.LblExtDev.Name = "LblExtDev"
        Me.LblExtDev.Size = New System.Drawing.Size(47, 12)
        Me.LblExtDev.TabIndex = 22
        Me.LblExtDev.Text = "External"
        '
        '_IFOption_3
        '
        Me._IFOption_3.BackColor = System.Drawing.SystemColors.Control
        Me._IFOption_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._IFOption_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._IFOption_3.Location = New System.Drawing.Point(30, 75)
        Me._IFOption_3.Name = "_IFOption_3"
        Me._IFOption_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._IFOption_3.Size = New System.Drawing.Size(46, 20)
        Me._IFOption_3.TabIndex = 9
        Me._IFOption_3.TabStop = True
        Me._IFOption_3.Text = "LAN"
        Me._IFOption_3.UseVisualStyleBackColor = False
        '
        '_IFOption_0
        '
        Me._IFOption_0.BackColor = System.Drawing.SystemColors.Control
        Me._IFOption_0.Checked = True
        Me._IFOption_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._IFOption_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._IFOption_0.Location = New System.Drawing.Point(30, 15)
        Me._IFOption_0.Name = "_IFOption_0"
        Me._IFOption_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._IFOption_0.Size = New System.Drawing.Size(64, 20)
        Me._IFOption_0.TabIndex = 7
        Me._IFOption_0.TabStop = True
        Me._IFOption_0.Text = "RS232C"
        Me._IFOption_0.UseVisualStyleBackColor = False
        '
        '_IFOption_1
        '
        Me._IFOption_1.BackColor = System.Drawing.SystemColors.Control
        Me._IFOption_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._IFOption_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._IFOption_1.Location = New System.Drawing.Point(30, 34)
        Me._IFOption_1.Name = "_IFOption_1"
        Me._IFOption_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._IFOption_1.Size = New System.Drawing.Size(52, 20)
        Me._IFOption_1.TabIndex = 6
        Me._IFOption_1.TabStop = True
        Me._IFOption_1.Text = "GPIB"
        Me._IFOption_1.UseVisualStyleBackColor = False
        '
        '_IFOption_2
        '
        Me._IFOption_2.BackColor = System.Drawing.SystemColors.Control
        Me._IFOption_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._IFOption_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._IFOption_2.Location = New System.Drawing.Point(30, 55)
        Me._IFOption_2.Name = "_IFOption_2"
        Me._IFOption_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._IFOption_2.Size = New System.Drawing.Size(46, 20)
        Me._IFOption_2.TabIndex = 5
        Me._IFOption_2.TabStop = True
        Me._IFOption_2.Text = "USB"
        Me._IFOption_2.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.ComboKido)
        Me.Frame2.Controls.Add(Me.TextDev)
        Me.Frame2.Controls.Add(Me.ComboSeigyo)
        Me.Frame2.Controls.Add(Me.ComboDev)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(3, 3)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(241, 43)
        Me.Frame2.TabIndex = 2
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "機種"
        '
        'ComboKido
        '
        Me.ComboKido.BackColor = System.Drawing.SystemColors.Window
        Me.ComboKido.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboKido.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboKido.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboKido.Location = New System.Drawing.Point(12, 15)
        Me.ComboKido.Name = "ComboKido"
        Me.ComboKido.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboKido.Size = New System.Drawing.Size(220, 20)
        Me.ComboKido.TabIndex = 22
        Me.ComboKido.Visible = False
        '
        'TextDev
        '
        Me.TextDev.AcceptsReturn = True
        Me.TextDev.BackColor = System.Drawing.SystemColors.Window
        Me.TextDev.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextDev.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextDev.Location = New System.Drawing.Point(12, 15)
        Me.TextDev.MaxLength = 0
        Me.TextDev.Name = "TextDev"
        Me.TextDev.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextDev.Size = New System.Drawing.Size(220, 19)
        Me.TextDev.TabIndex = 18
        '
        'ComboSeigyo
        '
        Me.ComboSeigyo.BackColor = System.Drawing.SystemColors.Window
        Me.ComboSeigyo.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboSeigyo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSeigyo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboSeigyo.Location = New System.Drawing.Point(12, 15)
        Me.ComboSeigyo.Name = "ComboSeigyo"
        Me.ComboSeigyo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboSeigyo.Size = New System.Drawing.Size(220, 20)
        Me.ComboSeigyo.TabIndex = 21
        Me.ComboSeigyo.Visible = False
        '
        'ComboDev
        '
        Me.ComboDev.BackColor = System.Drawing.SystemColors.Window
        Me.ComboDev.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboDev.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboDev.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboDev.Location = New System.Drawing.Point(12, 15)
        Me.ComboDev.Name = "ComboDev"
        Me.ComboDev.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboDev.Size = New System.Drawing.Size(220, 20)
        Me.ComboDev.TabIndex = 3
        '
        'CancelButton_Renamed
        '
        Me.CancelButton_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton_Renamed.Location = New System.Drawing.Point(165, 266)
        Me.CancelButton_Renamed.Name = "CancelButton_Renamed"
        Me.CancelButton_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton_Renamed.Size = New System.Drawing.Size(81, 25)
        Me.CancelButton_Renamed.TabIndex = 0
        Me.CancelButton_Renamed.Text = "ｷｬﾝｾﾙ"
        Me.CancelButton_Renamed.UseVisualStyleBackColor = False
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(61, 266)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OKButton.Size = New System.Drawing.Size(81, 25)
        Me.OKButton.TabIndex = 1
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = False
        '
        'GroupBoxAlias
        '
        Me.GroupBoxAlias.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBoxAlias.Controls.Add(Me.TextDevAlias)
        Me.GroupBoxAlias.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBoxAlias.Location = New System.Drawing.Point(250, 3)
        Me.GroupBoxAlias.Name = "GroupBoxAlias"
        Me.GroupBoxAlias.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBoxAlias.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBoxAlias.Size = New System.Drawing.Size(52, 43)
        Me.GroupBoxAlias.TabIndex = 20
        Me.GroupBoxAlias.TabStop = False
        Me.GroupBoxAlias.Text = "略称"
        '
        'TextDevAlias
        '
        Me.TextDevAlias.AcceptsReturn = True
        Me.TextDevAlias.BackColor = System.Drawing.SystemColors.Window
        Me.TextDevAlias.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextDevAlias.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextDevAlias.Location = New System.Drawing.Point(17, 15)
        Me.TextDevAlias.MaxLength = 1
        Me.TextDevAlias.Name = "TextDevAlias"
        Me.TextDevAlias.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextDevAlias.Size = New System.Drawing.Size(18, 19)
        Me.TextDevAlias.TabIndex = 20
        '
        'DeviceSetDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(306, 299)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me.GroupBoxAlias)
        Me.Controls.Add(Me.Frame6)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.CancelButton_Renamed)
        Me.Controls.Add(Me.OKButton)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(184, 250)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DeviceSetDialog"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "機器の設定"
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        CType(Me._PictureState_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureState_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureState_0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.GroupBoxAlias.ResumeLayout(False)
        Me.GroupBoxAlias.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents GroupBoxAlias As System.Windows.Forms.GroupBox
    Public WithEvents TextDevAlias As System.Windows.Forms.TextBox
    Public WithEvents _IFOption_3 As System.Windows.Forms.RadioButton
    Public WithEvents ComboKido As System.Windows.Forms.ComboBox
    Friend WithEvents LblExtDev As System.Windows.Forms.Label
    Friend WithEvents LblExtDevPort As System.Windows.Forms.Label
#End Region
End Class
