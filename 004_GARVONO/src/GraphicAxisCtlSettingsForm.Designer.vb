<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class GraphicAxisCtlSettingsForm
#Region "Windows フォーム デザイナで生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは、Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub
	'フォームは、コンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
	Public CDlColor As System.Windows.Forms.ColorDialog
	Public WithEvents CmdGridJikuColor As System.Windows.Forms.Button
	Public WithEvents CmdAreaBackColor As System.Windows.Forms.Button
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Frame7 As System.Windows.Forms.GroupBox
	Public WithEvents _CmbAxis_2 As System.Windows.Forms.ComboBox
	Public WithEvents _CmbAxis_0 As System.Windows.Forms.ComboBox
	Public WithEvents _CmbAxis_1 As System.Windows.Forms.ComboBox
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents _TxtArea_2 As System.Windows.Forms.TextBox
	Public WithEvents _TxtArea_0 As System.Windows.Forms.TextBox
	Public WithEvents _TxtArea_1 As System.Windows.Forms.TextBox
	Public WithEvents _LblUnit_2 As System.Windows.Forms.Label
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents _LblUnit_0 As System.Windows.Forms.Label
	Public WithEvents _LblUnit_1 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents _CmbDirZ_0 As System.Windows.Forms.ComboBox
	Public WithEvents _CmbDirZ_1 As System.Windows.Forms.ComboBox
	Public WithEvents _CmbDirY_0 As System.Windows.Forms.ComboBox
	Public WithEvents _CmbDirY_1 As System.Windows.Forms.ComboBox
	Public WithEvents _CmbDirX_1 As System.Windows.Forms.ComboBox
	Public WithEvents _CmbDirX_0 As System.Windows.Forms.ComboBox
	Public WithEvents Label14 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents CmdGridColor As System.Windows.Forms.Button
	Public WithEvents _OptGrid_0 As System.Windows.Forms.RadioButton
	Public WithEvents _OptGrid_1 As System.Windows.Forms.RadioButton
	Public WithEvents _OptSnap_0 As System.Windows.Forms.RadioButton
	Public WithEvents _OptSnap_1 As System.Windows.Forms.RadioButton
	Public WithEvents Frame5 As System.Windows.Forms.GroupBox
	Public WithEvents TxtGrid As System.Windows.Forms.TextBox
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	Public WithEvents TxtMemoryNum As System.Windows.Forms.TextBox
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Frame6 As System.Windows.Forms.GroupBox
	Public WithEvents CmdOK As System.Windows.Forms.Button
	Public WithEvents CmdCancel As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GraphicAxisCtlSettingsForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CDlColor = New System.Windows.Forms.ColorDialog
        Me.Frame7 = New System.Windows.Forms.GroupBox
        Me.CmdGridJikuColor = New System.Windows.Forms.Button
        Me.CmdAreaBackColor = New System.Windows.Forms.Button
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me._CmbAxis_2 = New System.Windows.Forms.ComboBox
        Me._CmbAxis_0 = New System.Windows.Forms.ComboBox
        Me._CmbAxis_1 = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me._TxtArea_2 = New System.Windows.Forms.TextBox
        Me._TxtArea_0 = New System.Windows.Forms.TextBox
        Me._TxtArea_1 = New System.Windows.Forms.TextBox
        Me._LblUnit_2 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me._LblUnit_0 = New System.Windows.Forms.Label
        Me._LblUnit_1 = New System.Windows.Forms.Label
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me._CmbDirZ_0 = New System.Windows.Forms.ComboBox
        Me._CmbDirZ_1 = New System.Windows.Forms.ComboBox
        Me._CmbDirY_0 = New System.Windows.Forms.ComboBox
        Me._CmbDirY_1 = New System.Windows.Forms.ComboBox
        Me._CmbDirX_1 = New System.Windows.Forms.ComboBox
        Me._CmbDirX_0 = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Frame4 = New System.Windows.Forms.GroupBox
        Me.CmdGridColor = New System.Windows.Forms.Button
        Me._OptGrid_0 = New System.Windows.Forms.RadioButton
        Me._OptGrid_1 = New System.Windows.Forms.RadioButton
        Me.Frame5 = New System.Windows.Forms.GroupBox
        Me._OptSnap_0 = New System.Windows.Forms.RadioButton
        Me._OptSnap_1 = New System.Windows.Forms.RadioButton
        Me.TxtGrid = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Frame6 = New System.Windows.Forms.GroupBox
        Me.TxtMemoryNum = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.CmdOK = New System.Windows.Forms.Button
        Me.CmdCancel = New System.Windows.Forms.Button
        Me.Frame7.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame3.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame4.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me.CmdGridJikuColor)
        Me.Frame7.Controls.Add(Me.CmdAreaBackColor)
        Me.Frame7.Controls.Add(Me.Label13)
        Me.Frame7.Controls.Add(Me.Label10)
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(312, 104)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Size = New System.Drawing.Size(113, 193)
        Me.Frame7.TabIndex = 42
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "操作エリア"
        '
        'CmdGridJikuColor
        '
        Me.CmdGridJikuColor.BackColor = System.Drawing.Color.White
        Me.CmdGridJikuColor.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdGridJikuColor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdGridJikuColor.Location = New System.Drawing.Point(16, 136)
        Me.CmdGridJikuColor.Name = "CmdGridJikuColor"
        Me.CmdGridJikuColor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdGridJikuColor.Size = New System.Drawing.Size(73, 25)
        Me.CmdGridJikuColor.TabIndex = 46
        Me.CmdGridJikuColor.UseVisualStyleBackColor = False
        '
        'CmdAreaBackColor
        '
        Me.CmdAreaBackColor.BackColor = System.Drawing.Color.White
        Me.CmdAreaBackColor.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAreaBackColor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAreaBackColor.Location = New System.Drawing.Point(16, 56)
        Me.CmdAreaBackColor.Name = "CmdAreaBackColor"
        Me.CmdAreaBackColor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAreaBackColor.Size = New System.Drawing.Size(73, 25)
        Me.CmdAreaBackColor.TabIndex = 44
        Me.CmdAreaBackColor.UseVisualStyleBackColor = False
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(16, 120)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(81, 17)
        Me.Label13.TabIndex = 45
        Me.Label13.Text = "座標軸の色"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(16, 40)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(81, 17)
        Me.Label10.TabIndex = 43
        Me.Label10.Text = "背景の色"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me._CmbAxis_2)
        Me.Frame1.Controls.Add(Me._CmbAxis_0)
        Me.Frame1.Controls.Add(Me._CmbAxis_1)
        Me.Frame1.Controls.Add(Me.Label11)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(417, 45)
        Me.Frame1.TabIndex = 33
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "操作軸"
        '
        '_CmbAxis_2
        '
        Me._CmbAxis_2.BackColor = System.Drawing.SystemColors.Window
        Me._CmbAxis_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmbAxis_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._CmbAxis_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._CmbAxis_2.Location = New System.Drawing.Point(296, 16)
        Me._CmbAxis_2.Name = "_CmbAxis_2"
        Me._CmbAxis_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmbAxis_2.Size = New System.Drawing.Size(65, 20)
        Me._CmbAxis_2.TabIndex = 2
        '
        '_CmbAxis_0
        '
        Me._CmbAxis_0.BackColor = System.Drawing.SystemColors.Window
        Me._CmbAxis_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmbAxis_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._CmbAxis_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._CmbAxis_0.Location = New System.Drawing.Point(24, 16)
        Me._CmbAxis_0.Name = "_CmbAxis_0"
        Me._CmbAxis_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmbAxis_0.Size = New System.Drawing.Size(65, 20)
        Me._CmbAxis_0.TabIndex = 0
        '
        '_CmbAxis_1
        '
        Me._CmbAxis_1.BackColor = System.Drawing.SystemColors.Window
        Me._CmbAxis_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmbAxis_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._CmbAxis_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._CmbAxis_1.Location = New System.Drawing.Point(160, 16)
        Me._CmbAxis_1.Name = "_CmbAxis_1"
        Me._CmbAxis_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmbAxis_1.Size = New System.Drawing.Size(65, 20)
        Me._CmbAxis_1.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(280, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(17, 17)
        Me.Label11.TabIndex = 36
        Me.Label11.Text = "Z : "
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(17, 17)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "X :"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(144, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(17, 17)
        Me.Label2.TabIndex = 34
        Me.Label2.Text = "Y : "
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me._TxtArea_2)
        Me.Frame2.Controls.Add(Me._TxtArea_0)
        Me.Frame2.Controls.Add(Me._TxtArea_1)
        Me.Frame2.Controls.Add(Me._LblUnit_2)
        Me.Frame2.Controls.Add(Me.Label12)
        Me.Frame2.Controls.Add(Me.Label3)
        Me.Frame2.Controls.Add(Me.Label4)
        Me.Frame2.Controls.Add(Me._LblUnit_0)
        Me.Frame2.Controls.Add(Me._LblUnit_1)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 56)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(417, 41)
        Me.Frame2.TabIndex = 28
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "表示範囲"
        '
        '_TxtArea_2
        '
        Me._TxtArea_2.AcceptsReturn = True
        Me._TxtArea_2.BackColor = System.Drawing.SystemColors.Window
        Me._TxtArea_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtArea_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TxtArea_2.Location = New System.Drawing.Point(296, 16)
        Me._TxtArea_2.MaxLength = 0
        Me._TxtArea_2.Name = "_TxtArea_2"
        Me._TxtArea_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtArea_2.Size = New System.Drawing.Size(65, 19)
        Me._TxtArea_2.TabIndex = 5
        Me._TxtArea_2.Text = "20000"
        Me._TxtArea_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_TxtArea_0
        '
        Me._TxtArea_0.AcceptsReturn = True
        Me._TxtArea_0.BackColor = System.Drawing.SystemColors.Window
        Me._TxtArea_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtArea_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TxtArea_0.Location = New System.Drawing.Point(24, 16)
        Me._TxtArea_0.MaxLength = 0
        Me._TxtArea_0.Name = "_TxtArea_0"
        Me._TxtArea_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtArea_0.Size = New System.Drawing.Size(65, 19)
        Me._TxtArea_0.TabIndex = 3
        Me._TxtArea_0.Text = "10000"
        Me._TxtArea_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_TxtArea_1
        '
        Me._TxtArea_1.AcceptsReturn = True
        Me._TxtArea_1.BackColor = System.Drawing.SystemColors.Window
        Me._TxtArea_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtArea_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TxtArea_1.Location = New System.Drawing.Point(160, 16)
        Me._TxtArea_1.MaxLength = 0
        Me._TxtArea_1.Name = "_TxtArea_1"
        Me._TxtArea_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtArea_1.Size = New System.Drawing.Size(65, 19)
        Me._TxtArea_1.TabIndex = 4
        Me._TxtArea_1.Text = "20000"
        Me._TxtArea_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_LblUnit_2
        '
        Me._LblUnit_2.BackColor = System.Drawing.SystemColors.Control
        Me._LblUnit_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblUnit_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblUnit_2.Location = New System.Drawing.Point(368, 20)
        Me._LblUnit_2.Name = "_LblUnit_2"
        Me._LblUnit_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblUnit_2.Size = New System.Drawing.Size(41, 17)
        Me._LblUnit_2.TabIndex = 38
        Me._LblUnit_2.Text = "パルス"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(280, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(17, 17)
        Me.Label12.TabIndex = 37
        Me.Label12.Text = "Z :"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(17, 17)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "X :"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(144, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(17, 17)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "Y :"
        '
        '_LblUnit_0
        '
        Me._LblUnit_0.BackColor = System.Drawing.SystemColors.Control
        Me._LblUnit_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblUnit_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblUnit_0.Location = New System.Drawing.Point(96, 20)
        Me._LblUnit_0.Name = "_LblUnit_0"
        Me._LblUnit_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblUnit_0.Size = New System.Drawing.Size(41, 17)
        Me._LblUnit_0.TabIndex = 30
        Me._LblUnit_0.Text = "パルス"
        '
        '_LblUnit_1
        '
        Me._LblUnit_1.BackColor = System.Drawing.SystemColors.Control
        Me._LblUnit_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblUnit_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblUnit_1.Location = New System.Drawing.Point(232, 20)
        Me._LblUnit_1.Name = "_LblUnit_1"
        Me._LblUnit_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblUnit_1.Size = New System.Drawing.Size(41, 17)
        Me._LblUnit_1.TabIndex = 29
        Me._LblUnit_1.Text = "パルス"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.PictureBox3)
        Me.Frame3.Controls.Add(Me.PictureBox2)
        Me.Frame3.Controls.Add(Me.PictureBox1)
        Me.Frame3.Controls.Add(Me._CmbDirZ_0)
        Me.Frame3.Controls.Add(Me._CmbDirZ_1)
        Me.Frame3.Controls.Add(Me._CmbDirY_0)
        Me.Frame3.Controls.Add(Me._CmbDirY_1)
        Me.Frame3.Controls.Add(Me._CmbDirX_1)
        Me.Frame3.Controls.Add(Me._CmbDirX_0)
        Me.Frame3.Controls.Add(Me.Label14)
        Me.Frame3.Controls.Add(Me.Label6)
        Me.Frame3.Controls.Add(Me.Label7)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 104)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(297, 193)
        Me.Frame3.TabIndex = 25
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "座標軸の方向"
        '
        'PictureBox3
        '
        Me.PictureBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox3.Location = New System.Drawing.Point(18, 98)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(154, 1)
        Me.PictureBox3.TabIndex = 42
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2.Location = New System.Drawing.Point(96, 25)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(1, 154)
        Me.PictureBox2.TabIndex = 41
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(232, 25)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(1, 154)
        Me.PictureBox1.TabIndex = 40
        Me.PictureBox1.TabStop = False
        '
        '_CmbDirZ_0
        '
        Me._CmbDirZ_0.BackColor = System.Drawing.SystemColors.Window
        Me._CmbDirZ_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmbDirZ_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._CmbDirZ_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._CmbDirZ_0.Items.AddRange(New Object() {"+", "-"})
        Me._CmbDirZ_0.Location = New System.Drawing.Point(240, 24)
        Me._CmbDirZ_0.Name = "_CmbDirZ_0"
        Me._CmbDirZ_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmbDirZ_0.Size = New System.Drawing.Size(41, 20)
        Me._CmbDirZ_0.TabIndex = 10
        '
        '_CmbDirZ_1
        '
        Me._CmbDirZ_1.BackColor = System.Drawing.SystemColors.Window
        Me._CmbDirZ_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmbDirZ_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._CmbDirZ_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._CmbDirZ_1.Items.AddRange(New Object() {"+", "-"})
        Me._CmbDirZ_1.Location = New System.Drawing.Point(240, 160)
        Me._CmbDirZ_1.Name = "_CmbDirZ_1"
        Me._CmbDirZ_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmbDirZ_1.Size = New System.Drawing.Size(41, 20)
        Me._CmbDirZ_1.TabIndex = 11
        '
        '_CmbDirY_0
        '
        Me._CmbDirY_0.BackColor = System.Drawing.SystemColors.Window
        Me._CmbDirY_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmbDirY_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._CmbDirY_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._CmbDirY_0.Items.AddRange(New Object() {"+", "-"})
        Me._CmbDirY_0.Location = New System.Drawing.Point(104, 24)
        Me._CmbDirY_0.Name = "_CmbDirY_0"
        Me._CmbDirY_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmbDirY_0.Size = New System.Drawing.Size(41, 20)
        Me._CmbDirY_0.TabIndex = 6
        '
        '_CmbDirY_1
        '
        Me._CmbDirY_1.BackColor = System.Drawing.SystemColors.Window
        Me._CmbDirY_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmbDirY_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._CmbDirY_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._CmbDirY_1.Items.AddRange(New Object() {"+", "-"})
        Me._CmbDirY_1.Location = New System.Drawing.Point(104, 160)
        Me._CmbDirY_1.Name = "_CmbDirY_1"
        Me._CmbDirY_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmbDirY_1.Size = New System.Drawing.Size(41, 20)
        Me._CmbDirY_1.TabIndex = 8
        '
        '_CmbDirX_1
        '
        Me._CmbDirX_1.BackColor = System.Drawing.SystemColors.Window
        Me._CmbDirX_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmbDirX_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._CmbDirX_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._CmbDirX_1.Items.AddRange(New Object() {"+", "-"})
        Me._CmbDirX_1.Location = New System.Drawing.Point(16, 104)
        Me._CmbDirX_1.Name = "_CmbDirX_1"
        Me._CmbDirX_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmbDirX_1.Size = New System.Drawing.Size(41, 20)
        Me._CmbDirX_1.TabIndex = 7
        '
        '_CmbDirX_0
        '
        Me._CmbDirX_0.BackColor = System.Drawing.SystemColors.Window
        Me._CmbDirX_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmbDirX_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._CmbDirX_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._CmbDirX_0.Items.AddRange(New Object() {"+", "-"})
        Me._CmbDirX_0.Location = New System.Drawing.Point(136, 104)
        Me._CmbDirX_0.Name = "_CmbDirX_0"
        Me._CmbDirX_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmbDirX_0.Size = New System.Drawing.Size(41, 20)
        Me._CmbDirX_0.TabIndex = 9
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(216, 28)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(9, 17)
        Me.Label14.TabIndex = 39
        Me.Label14.Text = "Z"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(80, 28)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(9, 17)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "Y"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(168, 80)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(9, 17)
        Me.Label7.TabIndex = 26
        Me.Label7.Text = "X"
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.CmdGridColor)
        Me.Frame4.Controls.Add(Me._OptGrid_0)
        Me.Frame4.Controls.Add(Me._OptGrid_1)
        Me.Frame4.Controls.Add(Me.Frame5)
        Me.Frame4.Controls.Add(Me.TxtGrid)
        Me.Frame4.Controls.Add(Me.Label9)
        Me.Frame4.Controls.Add(Me.Label5)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(8, 304)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(417, 89)
        Me.Frame4.TabIndex = 22
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "グリッド線"
        '
        'CmdGridColor
        '
        Me.CmdGridColor.BackColor = System.Drawing.Color.White
        Me.CmdGridColor.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdGridColor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdGridColor.Location = New System.Drawing.Point(288, 56)
        Me.CmdGridColor.Name = "CmdGridColor"
        Me.CmdGridColor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdGridColor.Size = New System.Drawing.Size(73, 25)
        Me.CmdGridColor.TabIndex = 41
        Me.CmdGridColor.UseVisualStyleBackColor = False
        '
        '_OptGrid_0
        '
        Me._OptGrid_0.BackColor = System.Drawing.SystemColors.Control
        Me._OptGrid_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptGrid_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptGrid_0.Location = New System.Drawing.Point(16, 16)
        Me._OptGrid_0.Name = "_OptGrid_0"
        Me._OptGrid_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptGrid_0.Size = New System.Drawing.Size(81, 17)
        Me._OptGrid_0.TabIndex = 12
        Me._OptGrid_0.TabStop = True
        Me._OptGrid_0.Text = "表示しない"
        Me._OptGrid_0.UseVisualStyleBackColor = False
        '
        '_OptGrid_1
        '
        Me._OptGrid_1.BackColor = System.Drawing.SystemColors.Control
        Me._OptGrid_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptGrid_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptGrid_1.Location = New System.Drawing.Point(144, 16)
        Me._OptGrid_1.Name = "_OptGrid_1"
        Me._OptGrid_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptGrid_1.Size = New System.Drawing.Size(73, 17)
        Me._OptGrid_1.TabIndex = 13
        Me._OptGrid_1.TabStop = True
        Me._OptGrid_1.Text = "表示する"
        Me._OptGrid_1.UseVisualStyleBackColor = False
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me._OptSnap_0)
        Me.Frame5.Controls.Add(Me._OptSnap_1)
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(8, 40)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(257, 41)
        Me.Frame5.TabIndex = 23
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "グリッドにスナップ"
        '
        '_OptSnap_0
        '
        Me._OptSnap_0.BackColor = System.Drawing.SystemColors.Control
        Me._OptSnap_0.Checked = True
        Me._OptSnap_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptSnap_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptSnap_0.Location = New System.Drawing.Point(8, 16)
        Me._OptSnap_0.Name = "_OptSnap_0"
        Me._OptSnap_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptSnap_0.Size = New System.Drawing.Size(97, 17)
        Me._OptSnap_0.TabIndex = 15
        Me._OptSnap_0.TabStop = True
        Me._OptSnap_0.Text = "スナップしない"
        Me._OptSnap_0.UseVisualStyleBackColor = False
        '
        '_OptSnap_1
        '
        Me._OptSnap_1.BackColor = System.Drawing.SystemColors.Control
        Me._OptSnap_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptSnap_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptSnap_1.Location = New System.Drawing.Point(136, 16)
        Me._OptSnap_1.Name = "_OptSnap_1"
        Me._OptSnap_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptSnap_1.Size = New System.Drawing.Size(97, 17)
        Me._OptSnap_1.TabIndex = 16
        Me._OptSnap_1.TabStop = True
        Me._OptSnap_1.Text = "スナップする"
        Me._OptSnap_1.UseVisualStyleBackColor = False
        '
        'TxtGrid
        '
        Me.TxtGrid.AcceptsReturn = True
        Me.TxtGrid.BackColor = System.Drawing.SystemColors.Window
        Me.TxtGrid.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtGrid.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtGrid.Location = New System.Drawing.Point(288, 16)
        Me.TxtGrid.MaxLength = 0
        Me.TxtGrid.Name = "TxtGrid"
        Me.TxtGrid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtGrid.Size = New System.Drawing.Size(65, 19)
        Me.TxtGrid.TabIndex = 14
        Me.TxtGrid.Text = "1000"
        Me.TxtGrid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(288, 40)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(81, 17)
        Me.Label9.TabIndex = 40
        Me.Label9.Text = "グリッド線の色"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(240, 19)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(49, 17)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "間隔 :"
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.TxtMemoryNum)
        Me.Frame6.Controls.Add(Me.Label8)
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(8, 400)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(417, 49)
        Me.Frame6.TabIndex = 20
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "位置記録"
        '
        'TxtMemoryNum
        '
        Me.TxtMemoryNum.AcceptsReturn = True
        Me.TxtMemoryNum.BackColor = System.Drawing.SystemColors.Window
        Me.TxtMemoryNum.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtMemoryNum.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtMemoryNum.Location = New System.Drawing.Point(96, 24)
        Me.TxtMemoryNum.MaxLength = 0
        Me.TxtMemoryNum.Name = "TxtMemoryNum"
        Me.TxtMemoryNum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtMemoryNum.Size = New System.Drawing.Size(49, 19)
        Me.TxtMemoryNum.TabIndex = 17
        Me.TxtMemoryNum.Text = "10"
        Me.TxtMemoryNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(16, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(73, 17)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "記録最大数 :"
        '
        'CmdOK
        '
        Me.CmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.CmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOK.Location = New System.Drawing.Point(288, 456)
        Me.CmdOK.Name = "CmdOK"
        Me.CmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdOK.Size = New System.Drawing.Size(65, 33)
        Me.CmdOK.TabIndex = 18
        Me.CmdOK.Text = "設定"
        Me.CmdOK.UseVisualStyleBackColor = False
        '
        'CmdCancel
        '
        Me.CmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.CmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdCancel.Location = New System.Drawing.Point(360, 456)
        Me.CmdCancel.Name = "CmdCancel"
        Me.CmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdCancel.Size = New System.Drawing.Size(65, 33)
        Me.CmdCancel.TabIndex = 19
        Me.CmdCancel.Text = "キャンセル"
        Me.CmdCancel.UseVisualStyleBackColor = False
        '
        'GraphicAxisCtlSettingsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(433, 497)
        Me.Controls.Add(Me.Frame7)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame6)
        Me.Controls.Add(Me.CmdOK)
        Me.Controls.Add(Me.CmdCancel)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "GraphicAxisCtlSettingsForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Graphic Axis Control Settings"
        Me.Frame7.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
