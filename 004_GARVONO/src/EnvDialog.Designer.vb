<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EnvDialog
#Region "Windows Form designer generated code "	
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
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
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents CheckAutoTest As System.Windows.Forms.CheckBox
	Public WithEvents Frame8 As System.Windows.Forms.GroupBox
	Public WithEvents CheckReturnOrigin As System.Windows.Forms.CheckBox
	Public WithEvents CheckTimeWrt As System.Windows.Forms.CheckBox
	Public WithEvents Frame7 As System.Windows.Forms.GroupBox
	Public WithEvents CommandInit As System.Windows.Forms.Button
	Public WithEvents TextSpace As System.Windows.Forms.TextBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame5 As System.Windows.Forms.GroupBox
	Public WithEvents TextSeparator As System.Windows.Forms.TextBox
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents _OptionExcelSize_2 As System.Windows.Forms.RadioButton
	Public WithEvents _OptionExcelSize_1 As System.Windows.Forms.RadioButton
	Public WithEvents _OptionExcelSize_0 As System.Windows.Forms.RadioButton
	Public WithEvents Frame6 As System.Windows.Forms.GroupBox
	Public WithEvents CheckExcelMsg As System.Windows.Forms.CheckBox
	Public WithEvents FrameMsg As System.Windows.Forms.GroupBox
	Public WithEvents _OptionExcel_1 As System.Windows.Forms.RadioButton
	Public WithEvents _OptionExcel_0 As System.Windows.Forms.RadioButton
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents CancelButton_Renamed As System.Windows.Forms.Button
	Public WithEvents OKButton As System.Windows.Forms.Button
    Public WithEvents _OptionBeep_1 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionBeep_0 As System.Windows.Forms.RadioButton
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EnvDialog))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame8 = New System.Windows.Forms.GroupBox
        Me.CheckAutoTest = New System.Windows.Forms.CheckBox
        Me.Frame7 = New System.Windows.Forms.GroupBox
        Me.CheckReturnOrigin = New System.Windows.Forms.CheckBox
        Me.CheckTimeWrt = New System.Windows.Forms.CheckBox
        Me.CommandInit = New System.Windows.Forms.Button
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.Frame5 = New System.Windows.Forms.GroupBox
        Me.TextSpace = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Frame4 = New System.Windows.Forms.GroupBox
        Me.TextSeparator = New System.Windows.Forms.TextBox
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me._OptionBeep_0 = New System.Windows.Forms.RadioButton
        Me._OptionBeep_1 = New System.Windows.Forms.RadioButton
        Me.Frame6 = New System.Windows.Forms.GroupBox
        Me._OptionExcelSize_2 = New System.Windows.Forms.RadioButton
        Me._OptionExcelSize_1 = New System.Windows.Forms.RadioButton
        Me._OptionExcelSize_0 = New System.Windows.Forms.RadioButton
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.FrameMsg = New System.Windows.Forms.GroupBox
        Me.CheckExcelMsg = New System.Windows.Forms.CheckBox
        Me._OptionExcel_1 = New System.Windows.Forms.RadioButton
        Me._OptionExcel_0 = New System.Windows.Forms.RadioButton
        Me.CancelButton_Renamed = New System.Windows.Forms.Button
        Me.OKButton = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.TxtEndStr = New System.Windows.Forms.TextBox
        Me._OptEndStr_0 = New System.Windows.Forms.RadioButton
        Me._OptEndStr_1 = New System.Windows.Forms.RadioButton
        Me.Frame8.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.FrameMsg.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame8
        '
        Me.Frame8.BackColor = System.Drawing.SystemColors.Control
        Me.Frame8.Controls.Add(Me.CheckAutoTest)
        Me.Frame8.ForeColor = System.Drawing.Color.Blue
        Me.Frame8.Location = New System.Drawing.Point(2, 328)
        Me.Frame8.Name = "Frame8"
        Me.Frame8.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame8.Size = New System.Drawing.Size(355, 41)
        Me.Frame8.TabIndex = 22
        Me.Frame8.TabStop = False
        Me.Frame8.Text = "自動通信ﾃｽﾄ"
        '
        'CheckAutoTest
        '
        Me.CheckAutoTest.BackColor = System.Drawing.SystemColors.Control
        Me.CheckAutoTest.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckAutoTest.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckAutoTest.Location = New System.Drawing.Point(6, 16)
        Me.CheckAutoTest.Name = "CheckAutoTest"
        Me.CheckAutoTest.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckAutoTest.Size = New System.Drawing.Size(344, 15)
        Me.CheckAutoTest.TabIndex = 23
        Me.CheckAutoTest.Text = "設定ﾌｧｲﾙ(sgaﾌｧｲﾙ)読込み時に自動的に通信ﾃｽﾄを実施。"
        Me.CheckAutoTest.UseVisualStyleBackColor = False
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me.CheckReturnOrigin)
        Me.Frame7.Controls.Add(Me.CheckTimeWrt)
        Me.Frame7.ForeColor = System.Drawing.Color.Blue
        Me.Frame7.Location = New System.Drawing.Point(194, 260)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Size = New System.Drawing.Size(163, 65)
        Me.Frame7.TabIndex = 19
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "ﾌﾟﾛｸﾞﾗﾑ指示計測"
        '
        'CheckReturnOrigin
        '
        Me.CheckReturnOrigin.BackColor = System.Drawing.SystemColors.Control
        Me.CheckReturnOrigin.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckReturnOrigin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckReturnOrigin.Location = New System.Drawing.Point(6, 32)
        Me.CheckReturnOrigin.Name = "CheckReturnOrigin"
        Me.CheckReturnOrigin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckReturnOrigin.Size = New System.Drawing.Size(155, 30)
        Me.CheckReturnOrigin.TabIndex = 21
        Me.CheckReturnOrigin.Text = "開始/終了時の原点復帰"
        Me.CheckReturnOrigin.UseVisualStyleBackColor = False
        '
        'CheckTimeWrt
        '
        Me.CheckTimeWrt.BackColor = System.Drawing.SystemColors.Control
        Me.CheckTimeWrt.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckTimeWrt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckTimeWrt.Location = New System.Drawing.Point(6, 14)
        Me.CheckTimeWrt.Name = "CheckTimeWrt"
        Me.CheckTimeWrt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckTimeWrt.Size = New System.Drawing.Size(149, 21)
        Me.CheckTimeWrt.TabIndex = 20
        Me.CheckTimeWrt.Text = "経過時間の書込み"
        Me.CheckTimeWrt.UseVisualStyleBackColor = False
        '
        'CommandInit
        '
        Me.CommandInit.BackColor = System.Drawing.SystemColors.Control
        Me.CommandInit.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandInit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandInit.Location = New System.Drawing.Point(4, 422)
        Me.CommandInit.Name = "CommandInit"
        Me.CommandInit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandInit.Size = New System.Drawing.Size(153, 33)
        Me.CommandInit.TabIndex = 18
        Me.CommandInit.Text = "初期値に戻す"
        Me.CommandInit.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Frame5)
        Me.Frame2.Controls.Add(Me.Frame4)
        Me.Frame2.ForeColor = System.Drawing.Color.Blue
        Me.Frame2.Location = New System.Drawing.Point(2, 260)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(189, 65)
        Me.Frame2.TabIndex = 3
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Textﾌｧｲﾙ"
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.TextSpace)
        Me.Frame5.Controls.Add(Me.Label1)
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(96, 16)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(85, 41)
        Me.Frame5.TabIndex = 5
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "桁合せ"
        '
        'TextSpace
        '
        Me.TextSpace.AcceptsReturn = True
        Me.TextSpace.BackColor = System.Drawing.SystemColors.Window
        Me.TextSpace.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextSpace.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextSpace.Location = New System.Drawing.Point(10, 16)
        Me.TextSpace.MaxLength = 2
        Me.TextSpace.Name = "TextSpace"
        Me.TextSpace.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextSpace.Size = New System.Drawing.Size(29, 19)
        Me.TextSpace.TabIndex = 7
        Me.TextSpace.Text = "99"
        Me.TextSpace.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(46, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(29, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "文字"
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.TextSeparator)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(8, 16)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(81, 41)
        Me.Frame4.TabIndex = 4
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "区切り文字"
        '
        'TextSeparator
        '
        Me.TextSeparator.AcceptsReturn = True
        Me.TextSeparator.BackColor = System.Drawing.SystemColors.Window
        Me.TextSeparator.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextSeparator.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextSeparator.Location = New System.Drawing.Point(28, 16)
        Me.TextSeparator.MaxLength = 1
        Me.TextSeparator.Name = "TextSeparator"
        Me.TextSeparator.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextSeparator.Size = New System.Drawing.Size(13, 19)
        Me.TextSeparator.TabIndex = 6
        Me.TextSeparator.Text = ","
        Me.TextSeparator.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.GroupBox1)
        Me.Frame1.Controls.Add(Me.Frame6)
        Me.Frame1.Controls.Add(Me.Frame3)
        Me.Frame1.ForeColor = System.Drawing.Color.Blue
        Me.Frame1.Location = New System.Drawing.Point(2, 0)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(355, 254)
        Me.Frame1.TabIndex = 2
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Excel"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me._OptionBeep_0)
        Me.GroupBox1.Controls.Add(Me._OptionBeep_1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 201)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(341, 47)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = False
        '
        '_OptionBeep_0
        '
        Me._OptionBeep_0.BackColor = System.Drawing.SystemColors.Control
        Me._OptionBeep_0.Checked = True
        Me._OptionBeep_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionBeep_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionBeep_0.Location = New System.Drawing.Point(10, 7)
        Me._OptionBeep_0.Name = "_OptionBeep_0"
        Me._OptionBeep_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionBeep_0.Size = New System.Drawing.Size(259, 20)
        Me._OptionBeep_0.TabIndex = 14
        Me._OptionBeep_0.TabStop = True
        Me._OptionBeep_0.Text = "測定終了時にBeep音を鳴らさない。"
        Me._OptionBeep_0.UseVisualStyleBackColor = False
        '
        '_OptionBeep_1
        '
        Me._OptionBeep_1.BackColor = System.Drawing.SystemColors.Control
        Me._OptionBeep_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionBeep_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionBeep_1.Location = New System.Drawing.Point(10, 23)
        Me._OptionBeep_1.Name = "_OptionBeep_1"
        Me._OptionBeep_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionBeep_1.Size = New System.Drawing.Size(259, 20)
        Me._OptionBeep_1.TabIndex = 15
        Me._OptionBeep_1.Text = "測定終了時にBeep音を鳴らす。"
        Me._OptionBeep_1.UseVisualStyleBackColor = False
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me._OptionExcelSize_2)
        Me.Frame6.Controls.Add(Me._OptionExcelSize_1)
        Me.Frame6.Controls.Add(Me._OptionExcelSize_0)
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(8, 14)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(341, 83)
        Me.Frame6.TabIndex = 10
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "測定中の動作"
        '
        '_OptionExcelSize_2
        '
        Me._OptionExcelSize_2.BackColor = System.Drawing.SystemColors.Control
        Me._OptionExcelSize_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionExcelSize_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionExcelSize_2.Location = New System.Drawing.Point(8, 54)
        Me._OptionExcelSize_2.Name = "_OptionExcelSize_2"
        Me._OptionExcelSize_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionExcelSize_2.Size = New System.Drawing.Size(317, 25)
        Me._OptionExcelSize_2.TabIndex = 17
        Me._OptionExcelSize_2.TabStop = True
        Me._OptionExcelSize_2.Text = "最小化して計測を実行し、計測終了後に元のｻｲｽﾞに戻す。"
        Me._OptionExcelSize_2.UseVisualStyleBackColor = False
        '
        '_OptionExcelSize_1
        '
        Me._OptionExcelSize_1.BackColor = System.Drawing.SystemColors.Control
        Me._OptionExcelSize_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionExcelSize_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionExcelSize_1.Location = New System.Drawing.Point(8, 34)
        Me._OptionExcelSize_1.Name = "_OptionExcelSize_1"
        Me._OptionExcelSize_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionExcelSize_1.Size = New System.Drawing.Size(311, 25)
        Me._OptionExcelSize_1.TabIndex = 16
        Me._OptionExcelSize_1.TabStop = True
        Me._OptionExcelSize_1.Text = "通常のｻｲｽﾞで実行し、ｽｸﾛｰﾙしない。"
        Me._OptionExcelSize_1.UseVisualStyleBackColor = False
        '
        '_OptionExcelSize_0
        '
        Me._OptionExcelSize_0.BackColor = System.Drawing.SystemColors.Control
        Me._OptionExcelSize_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionExcelSize_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionExcelSize_0.Location = New System.Drawing.Point(8, 14)
        Me._OptionExcelSize_0.Name = "_OptionExcelSize_0"
        Me._OptionExcelSize_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionExcelSize_0.Size = New System.Drawing.Size(317, 25)
        Me._OptionExcelSize_0.TabIndex = 15
        Me._OptionExcelSize_0.TabStop = True
        Me._OptionExcelSize_0.Text = "通常のｻｲｽﾞで実行し、現在位置に合わせｽｸﾛｰﾙする。"
        Me._OptionExcelSize_0.UseVisualStyleBackColor = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.FrameMsg)
        Me.Frame3.Controls.Add(Me._OptionExcel_1)
        Me.Frame3.Controls.Add(Me._OptionExcel_0)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 102)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(341, 98)
        Me.Frame3.TabIndex = 9
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "測定後の動作"
        '
        'FrameMsg
        '
        Me.FrameMsg.BackColor = System.Drawing.SystemColors.Control
        Me.FrameMsg.Controls.Add(Me.CheckExcelMsg)
        Me.FrameMsg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameMsg.Location = New System.Drawing.Point(8, 54)
        Me.FrameMsg.Name = "FrameMsg"
        Me.FrameMsg.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameMsg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameMsg.Size = New System.Drawing.Size(327, 39)
        Me.FrameMsg.TabIndex = 13
        Me.FrameMsg.TabStop = False
        Me.FrameMsg.Text = "確認ﾒｯｾｰｼﾞ"
        '
        'CheckExcelMsg
        '
        Me.CheckExcelMsg.BackColor = System.Drawing.SystemColors.Control
        Me.CheckExcelMsg.Checked = True
        Me.CheckExcelMsg.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckExcelMsg.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckExcelMsg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckExcelMsg.Location = New System.Drawing.Point(10, 16)
        Me.CheckExcelMsg.Name = "CheckExcelMsg"
        Me.CheckExcelMsg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckExcelMsg.Size = New System.Drawing.Size(211, 20)
        Me.CheckExcelMsg.TabIndex = 14
        Me.CheckExcelMsg.Text = "ﾒｯｾｰｼﾞを表示する。"
        Me.CheckExcelMsg.UseVisualStyleBackColor = False
        '
        '_OptionExcel_1
        '
        Me._OptionExcel_1.BackColor = System.Drawing.SystemColors.Control
        Me._OptionExcel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionExcel_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionExcel_1.Location = New System.Drawing.Point(10, 32)
        Me._OptionExcel_1.Name = "_OptionExcel_1"
        Me._OptionExcel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionExcel_1.Size = New System.Drawing.Size(295, 20)
        Me._OptionExcel_1.TabIndex = 12
        Me._OptionExcel_1.Text = "測定終了時にExcelを閉じる。"
        Me._OptionExcel_1.UseVisualStyleBackColor = False
        '
        '_OptionExcel_0
        '
        Me._OptionExcel_0.BackColor = System.Drawing.SystemColors.Control
        Me._OptionExcel_0.Checked = True
        Me._OptionExcel_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionExcel_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionExcel_0.Location = New System.Drawing.Point(10, 15)
        Me._OptionExcel_0.Name = "_OptionExcel_0"
        Me._OptionExcel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionExcel_0.Size = New System.Drawing.Size(259, 20)
        Me._OptionExcel_0.TabIndex = 11
        Me._OptionExcel_0.TabStop = True
        Me._OptionExcel_0.Text = "測定終了時にExcelを閉じない。"
        Me._OptionExcel_0.UseVisualStyleBackColor = False
        '
        'CancelButton_Renamed
        '
        Me.CancelButton_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton_Renamed.Location = New System.Drawing.Point(262, 422)
        Me.CancelButton_Renamed.Name = "CancelButton_Renamed"
        Me.CancelButton_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton_Renamed.Size = New System.Drawing.Size(95, 33)
        Me.CancelButton_Renamed.TabIndex = 0
        Me.CancelButton_Renamed.Text = "ｷｬﾝｾﾙ"
        Me.CancelButton_Renamed.UseVisualStyleBackColor = False
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(164, 422)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OKButton.Size = New System.Drawing.Size(95, 33)
        Me.OKButton.TabIndex = 1
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.TxtEndStr)
        Me.GroupBox2.Controls.Add(Me._OptEndStr_0)
        Me.GroupBox2.Controls.Add(Me._OptEndStr_1)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox2.Location = New System.Drawing.Point(2, 375)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox2.Size = New System.Drawing.Size(355, 41)
        Me.GroupBox2.TabIndex = 109
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "終了記号"
        '
        'TxtEndStr
        '
        Me.TxtEndStr.AcceptsReturn = True
        Me.TxtEndStr.BackColor = System.Drawing.SystemColors.Window
        Me.TxtEndStr.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtEndStr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtEndStr.Location = New System.Drawing.Point(198, 15)
        Me.TxtEndStr.MaxLength = 8
        Me.TxtEndStr.Name = "TxtEndStr"
        Me.TxtEndStr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtEndStr.Size = New System.Drawing.Size(81, 19)
        Me.TxtEndStr.TabIndex = 29
        Me.TxtEndStr.Text = "END"
        '
        '_OptEndStr_0
        '
        Me._OptEndStr_0.BackColor = System.Drawing.SystemColors.Control
        Me._OptEndStr_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptEndStr_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptEndStr_0.Location = New System.Drawing.Point(4, 15)
        Me._OptEndStr_0.Name = "_OptEndStr_0"
        Me._OptEndStr_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptEndStr_0.Size = New System.Drawing.Size(77, 17)
        Me._OptEndStr_0.TabIndex = 27
        Me._OptEndStr_0.TabStop = True
        Me._OptEndStr_0.Text = "使用しない"
        Me._OptEndStr_0.UseVisualStyleBackColor = False
        '
        '_OptEndStr_1
        '
        Me._OptEndStr_1.BackColor = System.Drawing.SystemColors.Control
        Me._OptEndStr_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptEndStr_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptEndStr_1.Location = New System.Drawing.Point(96, 15)
        Me._OptEndStr_1.Name = "_OptEndStr_1"
        Me._OptEndStr_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptEndStr_1.Size = New System.Drawing.Size(73, 17)
        Me._OptEndStr_1.TabIndex = 28
        Me._OptEndStr_1.TabStop = True
        Me._OptEndStr_1.Text = "使用する"
        Me._OptEndStr_1.UseVisualStyleBackColor = False
        '
        'EnvDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(359, 462)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Frame8)
        Me.Controls.Add(Me.Frame7)
        Me.Controls.Add(Me.CommandInit)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.CancelButton_Renamed)
        Me.Controls.Add(Me.OKButton)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(184, 250)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EnvDialog"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "動作環境"
        Me.Frame8.ResumeLayout(False)
        Me.Frame7.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.FrameMsg.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Public WithEvents TxtEndStr As System.Windows.Forms.TextBox
    Public WithEvents _OptEndStr_0 As System.Windows.Forms.RadioButton
    Public WithEvents _OptEndStr_1 As System.Windows.Forms.RadioButton
#End Region 
End Class
