<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EnvSGTERM
	Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナによって生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub
	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing AndAlso Not components Is Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer
    Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents _OptionBeep_0 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionBeep_1 As System.Windows.Forms.RadioButton
    Public WithEvents Frame19 As System.Windows.Forms.GroupBox
    Public WithEvents CmdResultSet As System.Windows.Forms.Button
    Public WithEvents CmdListSet As System.Windows.Forms.Button
    Public WithEvents CmdFormatSet As System.Windows.Forms.Button
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Frame16 As System.Windows.Forms.GroupBox
    Public WithEvents Frame18 As System.Windows.Forms.GroupBox
    Public WithEvents _OptWindowSize_2 As System.Windows.Forms.RadioButton
    Public WithEvents _OptWindowSize_1 As System.Windows.Forms.RadioButton
    Public WithEvents _OptWindowSize_0 As System.Windows.Forms.RadioButton
    Public WithEvents Frame17 As System.Windows.Forms.GroupBox
    Public WithEvents _OptScroll_1 As System.Windows.Forms.RadioButton
    Public WithEvents _OptScroll_0 As System.Windows.Forms.RadioButton
    Public WithEvents Frame8 As System.Windows.Forms.GroupBox
    Public WithEvents _OptExcelClose_0 As System.Windows.Forms.RadioButton
    Public WithEvents _OptExcelClose_1 As System.Windows.Forms.RadioButton
    Public WithEvents CmbExcelClose As System.Windows.Forms.ComboBox
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents LblExcelClose As System.Windows.Forms.Label
    Public WithEvents Frame12 As System.Windows.Forms.GroupBox
    Public WithEvents _OptAutoTest_0 As System.Windows.Forms.RadioButton
    Public WithEvents _OptAutoTest_1 As System.Windows.Forms.RadioButton
    Public WithEvents Frame9 As System.Windows.Forms.GroupBox
    Public WithEvents CmdCurPosChg As System.Windows.Forms.Button
    Public WithEvents _OptCurPos_1 As System.Windows.Forms.RadioButton
    Public WithEvents _OptCurPos_0 As System.Windows.Forms.RadioButton
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents CurPosLabel As System.Windows.Forms.Label
    Public WithEvents Frame7 As System.Windows.Forms.GroupBox
    Public WithEvents TxtEndStr As System.Windows.Forms.TextBox
    Public WithEvents _OptEndStr_0 As System.Windows.Forms.RadioButton
    Public WithEvents _OptEndStr_1 As System.Windows.Forms.RadioButton
    Public WithEvents CmbEndType As System.Windows.Forms.ComboBox
    Public WithEvents Frame6 As System.Windows.Forms.GroupBox
    Public WithEvents _OptSpace_1 As System.Windows.Forms.RadioButton
    Public WithEvents _OptSpace_2 As System.Windows.Forms.RadioButton
    Public WithEvents _OptSpace_0 As System.Windows.Forms.RadioButton
    Public WithEvents Frame10 As System.Windows.Forms.GroupBox
    Public WithEvents _OptDir_0 As System.Windows.Forms.RadioButton
    Public WithEvents _OptDir_1 As System.Windows.Forms.RadioButton
    Public WithEvents CancelButton_Renamed As System.Windows.Forms.Button
    Public WithEvents OKButton As System.Windows.Forms.Button
    Public WithEvents CDlColor As System.Windows.Forms.ColorDialog
    Public WithEvents GroupBoxFast As System.Windows.Forms.GroupBox
    Public WithEvents TextFast As System.Windows.Forms.TextBox
    Public WithEvents RadioFast1 As System.Windows.Forms.RadioButton
    Public WithEvents RadioFast2 As System.Windows.Forms.RadioButton
    Public WithEvents LabelFast As System.Windows.Forms.Label
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EnvSGTERM))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me._OptionBeep_0 = New System.Windows.Forms.RadioButton
        Me._OptionBeep_1 = New System.Windows.Forms.RadioButton
        Me.Frame19 = New System.Windows.Forms.GroupBox
        Me.CmdResultSet = New System.Windows.Forms.Button
        Me.CmdListSet = New System.Windows.Forms.Button
        Me.CmdFormatSet = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Frame16 = New System.Windows.Forms.GroupBox
        Me.Frame18 = New System.Windows.Forms.GroupBox
        Me._OptWindowSize_2 = New System.Windows.Forms.RadioButton
        Me._OptWindowSize_1 = New System.Windows.Forms.RadioButton
        Me._OptWindowSize_0 = New System.Windows.Forms.RadioButton
        Me.Frame17 = New System.Windows.Forms.GroupBox
        Me._OptScroll_1 = New System.Windows.Forms.RadioButton
        Me._OptScroll_0 = New System.Windows.Forms.RadioButton
        Me.Frame8 = New System.Windows.Forms.GroupBox
        Me._OptExcelClose_0 = New System.Windows.Forms.RadioButton
        Me._OptExcelClose_1 = New System.Windows.Forms.RadioButton
        Me.CmbExcelClose = New System.Windows.Forms.ComboBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.LblExcelClose = New System.Windows.Forms.Label
        Me.Frame12 = New System.Windows.Forms.GroupBox
        Me._OptAutoTest_0 = New System.Windows.Forms.RadioButton
        Me._OptAutoTest_1 = New System.Windows.Forms.RadioButton
        Me.Frame9 = New System.Windows.Forms.GroupBox
        Me.CmdCurPosChg = New System.Windows.Forms.Button
        Me._OptCurPos_1 = New System.Windows.Forms.RadioButton
        Me._OptCurPos_0 = New System.Windows.Forms.RadioButton
        Me.Label18 = New System.Windows.Forms.Label
        Me.CurPosLabel = New System.Windows.Forms.Label
        Me.Frame7 = New System.Windows.Forms.GroupBox
        Me.TxtEndStr = New System.Windows.Forms.TextBox
        Me._OptEndStr_0 = New System.Windows.Forms.RadioButton
        Me._OptEndStr_1 = New System.Windows.Forms.RadioButton
        Me.CmbEndType = New System.Windows.Forms.ComboBox
        Me.Frame6 = New System.Windows.Forms.GroupBox
        Me._OptSpace_1 = New System.Windows.Forms.RadioButton
        Me._OptSpace_2 = New System.Windows.Forms.RadioButton
        Me._OptSpace_0 = New System.Windows.Forms.RadioButton
        Me.Frame10 = New System.Windows.Forms.GroupBox
        Me._OptDir_0 = New System.Windows.Forms.RadioButton
        Me._OptDir_1 = New System.Windows.Forms.RadioButton
        Me.CancelButton_Renamed = New System.Windows.Forms.Button
        Me.OKButton = New System.Windows.Forms.Button
        Me.CDlColor = New System.Windows.Forms.ColorDialog
        Me.GroupBoxFast = New System.Windows.Forms.GroupBox
        Me.LabelFast = New System.Windows.Forms.Label
        Me.TextFast = New System.Windows.Forms.TextBox
        Me.RadioFast1 = New System.Windows.Forms.RadioButton
        Me.RadioFast2 = New System.Windows.Forms.RadioButton
        Me.GroupBox1.SuspendLayout()
        Me.Frame19.SuspendLayout()
        Me.Frame16.SuspendLayout()
        Me.Frame18.SuspendLayout()
        Me.Frame17.SuspendLayout()
        Me.Frame8.SuspendLayout()
        Me.Frame12.SuspendLayout()
        Me.Frame9.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.Frame10.SuspendLayout()
        Me.GroupBoxFast.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me._OptionBeep_0)
        Me.GroupBox1.Controls.Add(Me._OptionBeep_1)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox1.Location = New System.Drawing.Point(2, 181)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1.Size = New System.Drawing.Size(197, 35)
        Me.GroupBox1.TabIndex = 114
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "プログラム終了時の音"
        '
        '_OptionBeep_0
        '
        Me._OptionBeep_0.BackColor = System.Drawing.SystemColors.Control
        Me._OptionBeep_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionBeep_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionBeep_0.Location = New System.Drawing.Point(4, 15)
        Me._OptionBeep_0.Name = "_OptionBeep_0"
        Me._OptionBeep_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionBeep_0.Size = New System.Drawing.Size(89, 17)
        Me._OptionBeep_0.TabIndex = 31
        Me._OptionBeep_0.TabStop = True
        Me._OptionBeep_0.Text = "鳴らさない"
        Me._OptionBeep_0.UseVisualStyleBackColor = False
        '
        '_OptionBeep_1
        '
        Me._OptionBeep_1.BackColor = System.Drawing.SystemColors.Control
        Me._OptionBeep_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionBeep_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionBeep_1.Location = New System.Drawing.Point(96, 15)
        Me._OptionBeep_1.Name = "_OptionBeep_1"
        Me._OptionBeep_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionBeep_1.Size = New System.Drawing.Size(89, 17)
        Me._OptionBeep_1.TabIndex = 32
        Me._OptionBeep_1.TabStop = True
        Me._OptionBeep_1.Text = "鳴らす"
        Me._OptionBeep_1.UseVisualStyleBackColor = False
        '
        'Frame19
        '
        Me.Frame19.BackColor = System.Drawing.SystemColors.Control
        Me.Frame19.Controls.Add(Me.CmdResultSet)
        Me.Frame19.Controls.Add(Me.CmdListSet)
        Me.Frame19.Controls.Add(Me.CmdFormatSet)
        Me.Frame19.Controls.Add(Me.Label4)
        Me.Frame19.Controls.Add(Me.Label3)
        Me.Frame19.Controls.Add(Me.Label2)
        Me.Frame19.ForeColor = System.Drawing.Color.Blue
        Me.Frame19.Location = New System.Drawing.Point(205, 2)
        Me.Frame19.Name = "Frame19"
        Me.Frame19.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame19.Size = New System.Drawing.Size(196, 211)
        Me.Frame19.TabIndex = 113
        Me.Frame19.TabStop = False
        Me.Frame19.Text = "書式/結果出力先/ ﾘｽﾄ設定"
        '
        'CmdResultSet
        '
        Me.CmdResultSet.BackColor = System.Drawing.SystemColors.Control
        Me.CmdResultSet.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdResultSet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdResultSet.Location = New System.Drawing.Point(16, 100)
        Me.CmdResultSet.Name = "CmdResultSet"
        Me.CmdResultSet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdResultSet.Size = New System.Drawing.Size(163, 37)
        Me.CmdResultSet.TabIndex = 45
        Me.CmdResultSet.Text = "結果出力先設定"
        Me.CmdResultSet.UseVisualStyleBackColor = False
        '
        'CmdListSet
        '
        Me.CmdListSet.BackColor = System.Drawing.SystemColors.Control
        Me.CmdListSet.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdListSet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdListSet.Location = New System.Drawing.Point(16, 164)
        Me.CmdListSet.Name = "CmdListSet"
        Me.CmdListSet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdListSet.Size = New System.Drawing.Size(163, 37)
        Me.CmdListSet.TabIndex = 46
        Me.CmdListSet.Text = "リスト設定"
        Me.CmdListSet.UseVisualStyleBackColor = False
        '
        'CmdFormatSet
        '
        Me.CmdFormatSet.BackColor = System.Drawing.SystemColors.Control
        Me.CmdFormatSet.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdFormatSet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdFormatSet.Location = New System.Drawing.Point(16, 36)
        Me.CmdFormatSet.Name = "CmdFormatSet"
        Me.CmdFormatSet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdFormatSet.Size = New System.Drawing.Size(163, 37)
        Me.CmdFormatSet.TabIndex = 44
        Me.CmdFormatSet.Text = "書式設定"
        Me.CmdFormatSet.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(16, 149)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(163, 13)
        Me.Label4.TabIndex = 107
        Me.Label4.Text = "「リスト実行」時の設定"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(16, 85)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(163, 11)
        Me.Label3.TabIndex = 106
        Me.Label3.Text = "結果の出力先の設定"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(8, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(181, 12)
        Me.Label2.TabIndex = 105
        Me.Label2.Text = "セル指定と通信用の書式の設定"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Frame16
        '
        Me.Frame16.BackColor = System.Drawing.SystemColors.Control
        Me.Frame16.Controls.Add(Me.Frame18)
        Me.Frame16.Controls.Add(Me.Frame17)
        Me.Frame16.ForeColor = System.Drawing.Color.Blue
        Me.Frame16.Location = New System.Drawing.Point(2, 304)
        Me.Frame16.Name = "Frame16"
        Me.Frame16.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame16.Size = New System.Drawing.Size(401, 52)
        Me.Frame16.TabIndex = 112
        Me.Frame16.TabStop = False
        Me.Frame16.Text = "プログラム実行時のExcel表示"
        '
        'Frame18
        '
        Me.Frame18.BackColor = System.Drawing.SystemColors.Control
        Me.Frame18.Controls.Add(Me._OptWindowSize_2)
        Me.Frame18.Controls.Add(Me._OptWindowSize_1)
        Me.Frame18.Controls.Add(Me._OptWindowSize_0)
        Me.Frame18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame18.Location = New System.Drawing.Point(188, 15)
        Me.Frame18.Name = "Frame18"
        Me.Frame18.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame18.Size = New System.Drawing.Size(209, 33)
        Me.Frame18.TabIndex = 103
        Me.Frame18.TabStop = False
        Me.Frame18.Text = "ウィンドウの大きさ"
        '
        '_OptWindowSize_2
        '
        Me._OptWindowSize_2.BackColor = System.Drawing.SystemColors.Control
        Me._OptWindowSize_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptWindowSize_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptWindowSize_2.Location = New System.Drawing.Point(132, 12)
        Me._OptWindowSize_2.Name = "_OptWindowSize_2"
        Me._OptWindowSize_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptWindowSize_2.Size = New System.Drawing.Size(73, 17)
        Me._OptWindowSize_2.TabIndex = 43
        Me._OptWindowSize_2.TabStop = True
        Me._OptWindowSize_2.Text = "最小化"
        Me._OptWindowSize_2.UseVisualStyleBackColor = False
        '
        '_OptWindowSize_1
        '
        Me._OptWindowSize_1.BackColor = System.Drawing.SystemColors.Control
        Me._OptWindowSize_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptWindowSize_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptWindowSize_1.Location = New System.Drawing.Point(60, 12)
        Me._OptWindowSize_1.Name = "_OptWindowSize_1"
        Me._OptWindowSize_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptWindowSize_1.Size = New System.Drawing.Size(73, 17)
        Me._OptWindowSize_1.TabIndex = 42
        Me._OptWindowSize_1.TabStop = True
        Me._OptWindowSize_1.Text = "最大化"
        Me._OptWindowSize_1.UseVisualStyleBackColor = False
        '
        '_OptWindowSize_0
        '
        Me._OptWindowSize_0.BackColor = System.Drawing.SystemColors.Control
        Me._OptWindowSize_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptWindowSize_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptWindowSize_0.Location = New System.Drawing.Point(4, 12)
        Me._OptWindowSize_0.Name = "_OptWindowSize_0"
        Me._OptWindowSize_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptWindowSize_0.Size = New System.Drawing.Size(57, 17)
        Me._OptWindowSize_0.TabIndex = 41
        Me._OptWindowSize_0.TabStop = True
        Me._OptWindowSize_0.Text = "通常"
        Me._OptWindowSize_0.UseVisualStyleBackColor = False
        '
        'Frame17
        '
        Me.Frame17.BackColor = System.Drawing.SystemColors.Control
        Me.Frame17.Controls.Add(Me._OptScroll_1)
        Me.Frame17.Controls.Add(Me._OptScroll_0)
        Me.Frame17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame17.Location = New System.Drawing.Point(8, 15)
        Me.Frame17.Name = "Frame17"
        Me.Frame17.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame17.Size = New System.Drawing.Size(177, 33)
        Me.Frame17.TabIndex = 102
        Me.Frame17.TabStop = False
        Me.Frame17.Text = "スクロール"
        '
        '_OptScroll_1
        '
        Me._OptScroll_1.BackColor = System.Drawing.SystemColors.Control
        Me._OptScroll_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptScroll_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptScroll_1.Location = New System.Drawing.Point(88, 11)
        Me._OptScroll_1.Name = "_OptScroll_1"
        Me._OptScroll_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptScroll_1.Size = New System.Drawing.Size(57, 18)
        Me._OptScroll_1.TabIndex = 40
        Me._OptScroll_1.TabStop = True
        Me._OptScroll_1.Text = "しない"
        Me._OptScroll_1.UseVisualStyleBackColor = False
        '
        '_OptScroll_0
        '
        Me._OptScroll_0.BackColor = System.Drawing.SystemColors.Control
        Me._OptScroll_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptScroll_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptScroll_0.Location = New System.Drawing.Point(11, 11)
        Me._OptScroll_0.Name = "_OptScroll_0"
        Me._OptScroll_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptScroll_0.Size = New System.Drawing.Size(57, 19)
        Me._OptScroll_0.TabIndex = 39
        Me._OptScroll_0.TabStop = True
        Me._OptScroll_0.Text = "する"
        Me._OptScroll_0.UseVisualStyleBackColor = False
        '
        'Frame8
        '
        Me.Frame8.BackColor = System.Drawing.SystemColors.Control
        Me.Frame8.Controls.Add(Me._OptExcelClose_0)
        Me.Frame8.Controls.Add(Me._OptExcelClose_1)
        Me.Frame8.Controls.Add(Me.CmbExcelClose)
        Me.Frame8.Controls.Add(Me.Label21)
        Me.Frame8.Controls.Add(Me.LblExcelClose)
        Me.Frame8.ForeColor = System.Drawing.Color.Blue
        Me.Frame8.Location = New System.Drawing.Point(205, 216)
        Me.Frame8.Name = "Frame8"
        Me.Frame8.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame8.Size = New System.Drawing.Size(197, 85)
        Me.Frame8.TabIndex = 111
        Me.Frame8.TabStop = False
        Me.Frame8.Text = "Excel終了"
        '
        '_OptExcelClose_0
        '
        Me._OptExcelClose_0.BackColor = System.Drawing.SystemColors.Control
        Me._OptExcelClose_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptExcelClose_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptExcelClose_0.Location = New System.Drawing.Point(8, 38)
        Me._OptExcelClose_0.Name = "_OptExcelClose_0"
        Me._OptExcelClose_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptExcelClose_0.Size = New System.Drawing.Size(81, 17)
        Me._OptExcelClose_0.TabIndex = 36
        Me._OptExcelClose_0.TabStop = True
        Me._OptExcelClose_0.Text = "終了しない"
        Me._OptExcelClose_0.UseVisualStyleBackColor = False
        '
        '_OptExcelClose_1
        '
        Me._OptExcelClose_1.BackColor = System.Drawing.SystemColors.Control
        Me._OptExcelClose_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptExcelClose_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptExcelClose_1.Location = New System.Drawing.Point(93, 38)
        Me._OptExcelClose_1.Name = "_OptExcelClose_1"
        Me._OptExcelClose_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptExcelClose_1.Size = New System.Drawing.Size(81, 17)
        Me._OptExcelClose_1.TabIndex = 37
        Me._OptExcelClose_1.TabStop = True
        Me._OptExcelClose_1.Text = "終了する"
        Me._OptExcelClose_1.UseVisualStyleBackColor = False
        '
        'CmbExcelClose
        '
        Me.CmbExcelClose.BackColor = System.Drawing.SystemColors.Window
        Me.CmbExcelClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbExcelClose.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbExcelClose.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbExcelClose.Items.AddRange(New Object() {"確認する", "確認しない"})
        Me.CmbExcelClose.Location = New System.Drawing.Point(112, 60)
        Me.CmbExcelClose.Name = "CmbExcelClose"
        Me.CmbExcelClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbExcelClose.Size = New System.Drawing.Size(81, 20)
        Me.CmbExcelClose.TabIndex = 38
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(8, 16)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(185, 25)
        Me.Label21.TabIndex = 69
        Me.Label21.Text = "プログラム終了時にExcelを..."
        '
        'LblExcelClose
        '
        Me.LblExcelClose.BackColor = System.Drawing.SystemColors.Control
        Me.LblExcelClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblExcelClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblExcelClose.Location = New System.Drawing.Point(4, 62)
        Me.LblExcelClose.Name = "LblExcelClose"
        Me.LblExcelClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblExcelClose.Size = New System.Drawing.Size(101, 17)
        Me.LblExcelClose.TabIndex = 68
        Me.LblExcelClose.Text = "確認メッセージ"
        Me.LblExcelClose.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Frame12
        '
        Me.Frame12.BackColor = System.Drawing.SystemColors.Control
        Me.Frame12.Controls.Add(Me._OptAutoTest_0)
        Me.Frame12.Controls.Add(Me._OptAutoTest_1)
        Me.Frame12.ForeColor = System.Drawing.Color.Blue
        Me.Frame12.Location = New System.Drawing.Point(2, 145)
        Me.Frame12.Name = "Frame12"
        Me.Frame12.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame12.Size = New System.Drawing.Size(197, 35)
        Me.Frame12.TabIndex = 110
        Me.Frame12.TabStop = False
        Me.Frame12.Text = "自動通信テスト"
        '
        '_OptAutoTest_0
        '
        Me._OptAutoTest_0.BackColor = System.Drawing.SystemColors.Control
        Me._OptAutoTest_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptAutoTest_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptAutoTest_0.Location = New System.Drawing.Point(4, 15)
        Me._OptAutoTest_0.Name = "_OptAutoTest_0"
        Me._OptAutoTest_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptAutoTest_0.Size = New System.Drawing.Size(89, 17)
        Me._OptAutoTest_0.TabIndex = 31
        Me._OptAutoTest_0.TabStop = True
        Me._OptAutoTest_0.Text = "テストしない"
        Me._OptAutoTest_0.UseVisualStyleBackColor = False
        '
        '_OptAutoTest_1
        '
        Me._OptAutoTest_1.BackColor = System.Drawing.SystemColors.Control
        Me._OptAutoTest_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptAutoTest_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptAutoTest_1.Location = New System.Drawing.Point(96, 15)
        Me._OptAutoTest_1.Name = "_OptAutoTest_1"
        Me._OptAutoTest_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptAutoTest_1.Size = New System.Drawing.Size(89, 17)
        Me._OptAutoTest_1.TabIndex = 32
        Me._OptAutoTest_1.TabStop = True
        Me._OptAutoTest_1.Text = "テストする"
        Me._OptAutoTest_1.UseVisualStyleBackColor = False
        '
        'Frame9
        '
        Me.Frame9.BackColor = System.Drawing.SystemColors.Control
        Me.Frame9.Controls.Add(Me.CmdCurPosChg)
        Me.Frame9.Controls.Add(Me._OptCurPos_1)
        Me.Frame9.Controls.Add(Me._OptCurPos_0)
        Me.Frame9.Controls.Add(Me.Label18)
        Me.Frame9.Controls.Add(Me.CurPosLabel)
        Me.Frame9.ForeColor = System.Drawing.Color.Blue
        Me.Frame9.Location = New System.Drawing.Point(2, 216)
        Me.Frame9.Name = "Frame9"
        Me.Frame9.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame9.Size = New System.Drawing.Size(197, 85)
        Me.Frame9.TabIndex = 109
        Me.Frame9.TabStop = False
        Me.Frame9.Text = "現在位置の表示"
        '
        'CmdCurPosChg
        '
        Me.CmdCurPosChg.BackColor = System.Drawing.SystemColors.Control
        Me.CmdCurPosChg.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdCurPosChg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdCurPosChg.Location = New System.Drawing.Point(117, 36)
        Me.CmdCurPosChg.Name = "CmdCurPosChg"
        Me.CmdCurPosChg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdCurPosChg.Size = New System.Drawing.Size(53, 21)
        Me.CmdCurPosChg.TabIndex = 35
        Me.CmdCurPosChg.Text = "変更"
        Me.CmdCurPosChg.UseVisualStyleBackColor = False
        '
        '_OptCurPos_1
        '
        Me._OptCurPos_1.BackColor = System.Drawing.SystemColors.Control
        Me._OptCurPos_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptCurPos_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptCurPos_1.Location = New System.Drawing.Point(96, 18)
        Me._OptCurPos_1.Name = "_OptCurPos_1"
        Me._OptCurPos_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptCurPos_1.Size = New System.Drawing.Size(69, 15)
        Me._OptCurPos_1.TabIndex = 34
        Me._OptCurPos_1.TabStop = True
        Me._OptCurPos_1.Text = "表示する"
        Me._OptCurPos_1.UseVisualStyleBackColor = False
        '
        '_OptCurPos_0
        '
        Me._OptCurPos_0.BackColor = System.Drawing.SystemColors.Control
        Me._OptCurPos_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptCurPos_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptCurPos_0.Location = New System.Drawing.Point(4, 18)
        Me._OptCurPos_0.Name = "_OptCurPos_0"
        Me._OptCurPos_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptCurPos_0.Size = New System.Drawing.Size(89, 15)
        Me._OptCurPos_0.TabIndex = 33
        Me._OptCurPos_0.TabStop = True
        Me._OptCurPos_0.Text = "表示しない"
        Me._OptCurPos_0.UseVisualStyleBackColor = False
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(6, 58)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(185, 25)
        Me.Label18.TabIndex = 65
        Me.Label18.Text = "(Excelでは異なる色で表示される場合が    あります)"
        '
        'CurPosLabel
        '
        Me.CurPosLabel.BackColor = System.Drawing.Color.White
        Me.CurPosLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CurPosLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CurPosLabel.Location = New System.Drawing.Point(96, 36)
        Me.CurPosLabel.Name = "CurPosLabel"
        Me.CurPosLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CurPosLabel.Size = New System.Drawing.Size(21, 18)
        Me.CurPosLabel.TabIndex = 64
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me.TxtEndStr)
        Me.Frame7.Controls.Add(Me._OptEndStr_0)
        Me.Frame7.Controls.Add(Me._OptEndStr_1)
        Me.Frame7.Controls.Add(Me.CmbEndType)
        Me.Frame7.ForeColor = System.Drawing.Color.Blue
        Me.Frame7.Location = New System.Drawing.Point(2, 81)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Size = New System.Drawing.Size(197, 62)
        Me.Frame7.TabIndex = 108
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "終了記号"
        '
        'TxtEndStr
        '
        Me.TxtEndStr.AcceptsReturn = True
        Me.TxtEndStr.BackColor = System.Drawing.SystemColors.Window
        Me.TxtEndStr.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtEndStr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtEndStr.Location = New System.Drawing.Point(4, 36)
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
        'CmbEndType
        '
        Me.CmbEndType.BackColor = System.Drawing.SystemColors.Window
        Me.CmbEndType.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbEndType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbEndType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbEndType.Items.AddRange(New Object() {"全て終了", "シート終了"})
        Me.CmbEndType.Location = New System.Drawing.Point(96, 36)
        Me.CmbEndType.Name = "CmbEndType"
        Me.CmbEndType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbEndType.Size = New System.Drawing.Size(81, 20)
        Me.CmbEndType.TabIndex = 30
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me._OptSpace_1)
        Me.Frame6.Controls.Add(Me._OptSpace_2)
        Me.Frame6.Controls.Add(Me._OptSpace_0)
        Me.Frame6.ForeColor = System.Drawing.Color.Blue
        Me.Frame6.Location = New System.Drawing.Point(2, 42)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(197, 38)
        Me.Frame6.TabIndex = 107
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "空白セル"
        '
        '_OptSpace_1
        '
        Me._OptSpace_1.BackColor = System.Drawing.SystemColors.Control
        Me._OptSpace_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptSpace_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptSpace_1.Location = New System.Drawing.Point(84, 15)
        Me._OptSpace_1.Name = "_OptSpace_1"
        Me._OptSpace_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptSpace_1.Size = New System.Drawing.Size(59, 17)
        Me._OptSpace_1.TabIndex = 25
        Me._OptSpace_1.TabStop = True
        Me._OptSpace_1.Text = "無視"
        Me._OptSpace_1.UseVisualStyleBackColor = False
        '
        '_OptSpace_2
        '
        Me._OptSpace_2.BackColor = System.Drawing.SystemColors.Control
        Me._OptSpace_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptSpace_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptSpace_2.Location = New System.Drawing.Point(144, 15)
        Me._OptSpace_2.Name = "_OptSpace_2"
        Me._OptSpace_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptSpace_2.Size = New System.Drawing.Size(49, 17)
        Me._OptSpace_2.TabIndex = 26
        Me._OptSpace_2.TabStop = True
        Me._OptSpace_2.Text = "終了"
        Me._OptSpace_2.UseVisualStyleBackColor = False
        '
        '_OptSpace_0
        '
        Me._OptSpace_0.BackColor = System.Drawing.SystemColors.Control
        Me._OptSpace_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptSpace_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptSpace_0.Location = New System.Drawing.Point(4, 15)
        Me._OptSpace_0.Name = "_OptSpace_0"
        Me._OptSpace_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptSpace_0.Size = New System.Drawing.Size(77, 17)
        Me._OptSpace_0.TabIndex = 24
        Me._OptSpace_0.TabStop = True
        Me._OptSpace_0.Text = "次の行/列"
        Me._OptSpace_0.UseVisualStyleBackColor = False
        '
        'Frame10
        '
        Me.Frame10.BackColor = System.Drawing.SystemColors.Control
        Me.Frame10.Controls.Add(Me._OptDir_0)
        Me.Frame10.Controls.Add(Me._OptDir_1)
        Me.Frame10.ForeColor = System.Drawing.Color.Blue
        Me.Frame10.Location = New System.Drawing.Point(2, 3)
        Me.Frame10.Name = "Frame10"
        Me.Frame10.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame10.Size = New System.Drawing.Size(197, 38)
        Me.Frame10.TabIndex = 106
        Me.Frame10.TabStop = False
        Me.Frame10.Text = "動作方向"
        '
        '_OptDir_0
        '
        Me._OptDir_0.BackColor = System.Drawing.SystemColors.Control
        Me._OptDir_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptDir_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptDir_0.Location = New System.Drawing.Point(4, 15)
        Me._OptDir_0.Name = "_OptDir_0"
        Me._OptDir_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptDir_0.Size = New System.Drawing.Size(83, 17)
        Me._OptDir_0.TabIndex = 22
        Me._OptDir_0.TabStop = True
        Me._OptDir_0.Text = "縦"
        Me._OptDir_0.UseVisualStyleBackColor = False
        '
        '_OptDir_1
        '
        Me._OptDir_1.BackColor = System.Drawing.SystemColors.Control
        Me._OptDir_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptDir_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptDir_1.Location = New System.Drawing.Point(96, 15)
        Me._OptDir_1.Name = "_OptDir_1"
        Me._OptDir_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptDir_1.Size = New System.Drawing.Size(97, 17)
        Me._OptDir_1.TabIndex = 23
        Me._OptDir_1.TabStop = True
        Me._OptDir_1.Text = "横"
        Me._OptDir_1.UseVisualStyleBackColor = False
        '
        'CancelButton_Renamed
        '
        Me.CancelButton_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton_Renamed.Location = New System.Drawing.Point(303, 406)
        Me.CancelButton_Renamed.Name = "CancelButton_Renamed"
        Me.CancelButton_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton_Renamed.Size = New System.Drawing.Size(95, 33)
        Me.CancelButton_Renamed.TabIndex = 115
        Me.CancelButton_Renamed.Text = "ｷｬﾝｾﾙ"
        Me.CancelButton_Renamed.UseVisualStyleBackColor = False
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(205, 406)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OKButton.Size = New System.Drawing.Size(95, 33)
        Me.OKButton.TabIndex = 116
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = False
        '
        'GroupBoxFast
        '
        Me.GroupBoxFast.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBoxFast.Controls.Add(Me.LabelFast)
        Me.GroupBoxFast.Controls.Add(Me.TextFast)
        Me.GroupBoxFast.Controls.Add(Me.RadioFast1)
        Me.GroupBoxFast.Controls.Add(Me.RadioFast2)
        Me.GroupBoxFast.ForeColor = System.Drawing.Color.Blue
        Me.GroupBoxFast.Location = New System.Drawing.Point(2, 358)
        Me.GroupBoxFast.Name = "GroupBoxFast"
        Me.GroupBoxFast.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBoxFast.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBoxFast.Size = New System.Drawing.Size(396, 42)
        Me.GroupBoxFast.TabIndex = 117
        Me.GroupBoxFast.TabStop = False
        Me.GroupBoxFast.Text = "高速化"
        '
        'LabelFast
        '
        Me.LabelFast.BackColor = System.Drawing.SystemColors.Control
        Me.LabelFast.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelFast.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelFast.Location = New System.Drawing.Point(185, 18)
        Me.LabelFast.Name = "LabelFast"
        Me.LabelFast.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelFast.Size = New System.Drawing.Size(57, 16)
        Me.LabelFast.TabIndex = 69
        Me.LabelFast.Text = "範囲："
        Me.LabelFast.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextFast
        '
        Me.TextFast.AcceptsReturn = True
        Me.TextFast.BackColor = System.Drawing.SystemColors.Window
        Me.TextFast.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextFast.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextFast.Location = New System.Drawing.Point(248, 15)
        Me.TextFast.MaxLength = 0
        Me.TextFast.Name = "TextFast"
        Me.TextFast.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextFast.Size = New System.Drawing.Size(129, 19)
        Me.TextFast.TabIndex = 29
        '
        'RadioFast1
        '
        Me.RadioFast1.BackColor = System.Drawing.SystemColors.Control
        Me.RadioFast1.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadioFast1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadioFast1.Location = New System.Drawing.Point(4, 15)
        Me.RadioFast1.Name = "RadioFast1"
        Me.RadioFast1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RadioFast1.Size = New System.Drawing.Size(77, 17)
        Me.RadioFast1.TabIndex = 27
        Me.RadioFast1.TabStop = True
        Me.RadioFast1.Text = "しない"
        Me.RadioFast1.UseVisualStyleBackColor = False
        '
        'RadioFast2
        '
        Me.RadioFast2.BackColor = System.Drawing.SystemColors.Control
        Me.RadioFast2.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadioFast2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadioFast2.Location = New System.Drawing.Point(96, 15)
        Me.RadioFast2.Name = "RadioFast2"
        Me.RadioFast2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RadioFast2.Size = New System.Drawing.Size(73, 17)
        Me.RadioFast2.TabIndex = 28
        Me.RadioFast2.TabStop = True
        Me.RadioFast2.Text = "する"
        Me.RadioFast2.UseVisualStyleBackColor = False
        '
        'EnvSGTERM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(404, 446)
        Me.Controls.Add(Me.GroupBoxFast)
        Me.Controls.Add(Me.CancelButton_Renamed)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Frame19)
        Me.Controls.Add(Me.Frame16)
        Me.Controls.Add(Me.Frame8)
        Me.Controls.Add(Me.Frame12)
        Me.Controls.Add(Me.Frame9)
        Me.Controls.Add(Me.Frame7)
        Me.Controls.Add(Me.Frame6)
        Me.Controls.Add(Me.Frame10)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EnvSGTERM"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EnvSGTERM"
        Me.GroupBox1.ResumeLayout(False)
        Me.Frame19.ResumeLayout(False)
        Me.Frame16.ResumeLayout(False)
        Me.Frame18.ResumeLayout(False)
        Me.Frame17.ResumeLayout(False)
        Me.Frame8.ResumeLayout(False)
        Me.Frame12.ResumeLayout(False)
        Me.Frame9.ResumeLayout(False)
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        Me.Frame6.ResumeLayout(False)
        Me.Frame10.ResumeLayout(False)
        Me.GroupBoxFast.ResumeLayout(False)
        Me.GroupBoxFast.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
