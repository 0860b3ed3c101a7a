Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class DeviceSeigyoDialog
#Region "Windows フォーム デザイナでの生成コード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub
	'Form は、コンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
	Public WithEvents TextInterval As System.Windows.Forms.TextBox
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents FrameInterval As System.Windows.Forms.GroupBox
	Public WithEvents TextWaitTime As System.Windows.Forms.TextBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents TextSeigyo As System.Windows.Forms.TextBox
	Public WithEvents Frame5 As System.Windows.Forms.GroupBox
	Public WithEvents CancelButton_Renamed As System.Windows.Forms.Button
	Public WithEvents OKButton As System.Windows.Forms.Button
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DeviceSeigyoDialog))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.FrameInterval = New System.Windows.Forms.GroupBox
		Me.TextInterval = New System.Windows.Forms.TextBox
		Me.Label9 = New System.Windows.Forms.Label
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.TextWaitTime = New System.Windows.Forms.TextBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.Frame5 = New System.Windows.Forms.GroupBox
		Me.TextSeigyo = New System.Windows.Forms.TextBox
		Me.CancelButton_Renamed = New System.Windows.Forms.Button
		Me.OKButton = New System.Windows.Forms.Button
		Me.Frame6 = New System.Windows.Forms.GroupBox
		Me._OptionRcvMode_1 = New System.Windows.Forms.RadioButton
		Me._OptionRcvMode_0 = New System.Windows.Forms.RadioButton
		Me.TextRead = New System.Windows.Forms.TextBox
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.FrameInterval.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.Frame5.SuspendLayout()
		Me.Frame6.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.SuspendLayout()
		'
		'FrameInterval
		'
		Me.FrameInterval.BackColor = System.Drawing.SystemColors.Control
		Me.FrameInterval.Controls.Add(Me.TextInterval)
		Me.FrameInterval.Controls.Add(Me.Label9)
		Me.FrameInterval.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.FrameInterval.Location = New System.Drawing.Point(2, 200)
		Me.FrameInterval.Name = "FrameInterval"
		Me.FrameInterval.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameInterval.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameInterval.Size = New System.Drawing.Size(97, 40)
		Me.FrameInterval.TabIndex = 9
		Me.FrameInterval.TabStop = False
		Me.FrameInterval.Text = "ｲﾝﾀｰﾊﾞﾙ"
		'
		'TextInterval
		'
		Me.TextInterval.AcceptsReturn = True
		Me.TextInterval.BackColor = System.Drawing.SystemColors.Window
		Me.TextInterval.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TextInterval.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TextInterval.Location = New System.Drawing.Point(6, 15)
		Me.TextInterval.MaxLength = 4
		Me.TextInterval.Name = "TextInterval"
		Me.TextInterval.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TextInterval.Size = New System.Drawing.Size(37, 19)
		Me.TextInterval.TabIndex = 10
		Me.TextInterval.Text = "9999"
		Me.TextInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label9
		'
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(45, 18)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(49, 13)
		Me.Label9.TabIndex = 11
		Me.Label9.Text = "* 100ms"
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.TextWaitTime)
		Me.Frame2.Controls.Add(Me.Label1)
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(4, 152)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(268, 46)
		Me.Frame2.TabIndex = 6
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "待機時間(Excel指示計測で使用)"
		'
		'TextWaitTime
		'
		Me.TextWaitTime.AcceptsReturn = True
		Me.TextWaitTime.BackColor = System.Drawing.SystemColors.Window
		Me.TextWaitTime.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TextWaitTime.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TextWaitTime.Location = New System.Drawing.Point(63, 18)
		Me.TextWaitTime.MaxLength = 4
		Me.TextWaitTime.Name = "TextWaitTime"
		Me.TextWaitTime.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TextWaitTime.Size = New System.Drawing.Size(46, 19)
		Me.TextWaitTime.TabIndex = 7
		Me.TextWaitTime.Text = "9999"
		Me.TextWaitTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(114, 21)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(67, 13)
		Me.Label1.TabIndex = 8
		Me.Label1.Text = "* 100ms"
		'
		'Frame5
		'
		Me.Frame5.BackColor = System.Drawing.SystemColors.Control
		Me.Frame5.Controls.Add(Me.TextSeigyo)
		Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame5.Location = New System.Drawing.Point(2, 2)
		Me.Frame5.Name = "Frame5"
		Me.Frame5.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame5.Size = New System.Drawing.Size(268, 46)
		Me.Frame5.TabIndex = 3
		Me.Frame5.TabStop = False
		Me.Frame5.Text = "制御命令"
		'
		'TextSeigyo
		'
		Me.TextSeigyo.AcceptsReturn = True
		Me.TextSeigyo.BackColor = System.Drawing.SystemColors.Window
		Me.TextSeigyo.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TextSeigyo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TextSeigyo.Location = New System.Drawing.Point(9, 18)
		Me.TextSeigyo.MaxLength = 0
		Me.TextSeigyo.Name = "TextSeigyo"
		Me.TextSeigyo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TextSeigyo.Size = New System.Drawing.Size(252, 19)
		Me.TextSeigyo.TabIndex = 0
		'
		'CancelButton_Renamed
		'
		Me.CancelButton_Renamed.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton_Renamed.Cursor = System.Windows.Forms.Cursors.Default
		Me.CancelButton_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CancelButton_Renamed.Location = New System.Drawing.Point(188, 206)
		Me.CancelButton_Renamed.Name = "CancelButton_Renamed"
		Me.CancelButton_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CancelButton_Renamed.Size = New System.Drawing.Size(81, 35)
		Me.CancelButton_Renamed.TabIndex = 1
		Me.CancelButton_Renamed.Text = "ｷｬﾝｾﾙ"
		Me.CancelButton_Renamed.UseVisualStyleBackColor = False
		'
		'OKButton
		'
		Me.OKButton.BackColor = System.Drawing.SystemColors.Control
		Me.OKButton.Cursor = System.Windows.Forms.Cursors.Default
		Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OKButton.Location = New System.Drawing.Point(104, 206)
		Me.OKButton.Name = "OKButton"
		Me.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OKButton.Size = New System.Drawing.Size(81, 35)
		Me.OKButton.TabIndex = 2
		Me.OKButton.Text = "設定"
		Me.OKButton.UseVisualStyleBackColor = False
		'
		'Frame6
		'
		Me.Frame6.Controls.Add(Me._OptionRcvMode_1)
		Me.Frame6.Controls.Add(Me._OptionRcvMode_0)
		Me.Frame6.Controls.Add(Me.Frame1)
		Me.Frame6.Location = New System.Drawing.Point(4, 54)
		Me.Frame6.Name = "Frame6"
		Me.Frame6.Size = New System.Drawing.Size(265, 92)
		Me.Frame6.TabIndex = 11
		Me.Frame6.TabStop = False
		Me.Frame6.Text = "受信処理"
		'
		'_OptionRcvMode_1
		'
		Me._OptionRcvMode_1.AutoSize = True
		Me._OptionRcvMode_1.Location = New System.Drawing.Point(116, 18)
		Me._OptionRcvMode_1.Name = "_OptionRcvMode_1"
		Me._OptionRcvMode_1.Size = New System.Drawing.Size(42, 16)
		Me._OptionRcvMode_1.TabIndex = 7
		Me._OptionRcvMode_1.Text = "する"
		Me._OptionRcvMode_1.UseVisualStyleBackColor = True
		'
		'_OptionRcvMode_0
		'
		Me._OptionRcvMode_0.AutoSize = True
		Me._OptionRcvMode_0.Checked = True
		Me._OptionRcvMode_0.Location = New System.Drawing.Point(8, 18)
		Me._OptionRcvMode_0.Name = "_OptionRcvMode_0"
		Me._OptionRcvMode_0.Size = New System.Drawing.Size(52, 16)
		Me._OptionRcvMode_0.TabIndex = 6
		Me._OptionRcvMode_0.TabStop = True
		Me._OptionRcvMode_0.Text = "しない"
		Me._OptionRcvMode_0.UseVisualStyleBackColor = True
		'
		'TextRead
		'
		Me.TextRead.AcceptsReturn = True
		Me.TextRead.BackColor = System.Drawing.SystemColors.Window
		Me.TextRead.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TextRead.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TextRead.Location = New System.Drawing.Point(4, 15)
		Me.TextRead.MaxLength = 0
		Me.TextRead.Name = "TextRead"
		Me.TextRead.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TextRead.Size = New System.Drawing.Size(243, 19)
		Me.TextRead.TabIndex = 5
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.TextRead)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(4, 40)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(255, 46)
		Me.Frame1.TabIndex = 5
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "確認文字列"
		'
		'DeviceSeigyoDialog
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(273, 248)
		Me.Controls.Add(Me.Frame6)
		Me.Controls.Add(Me.FrameInterval)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.Frame5)
		Me.Controls.Add(Me.CancelButton_Renamed)
		Me.Controls.Add(Me.OKButton)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(184, 250)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "DeviceSeigyoDialog"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "制御器の動作設定"
		Me.FrameInterval.ResumeLayout(False)
		Me.FrameInterval.PerformLayout()
		Me.Frame2.ResumeLayout(False)
		Me.Frame2.PerformLayout()
		Me.Frame5.ResumeLayout(False)
		Me.Frame5.PerformLayout()
		Me.Frame6.ResumeLayout(False)
		Me.Frame6.PerformLayout()
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents Frame6 As System.Windows.Forms.GroupBox
	Friend WithEvents _OptionRcvMode_1 As System.Windows.Forms.RadioButton
	Friend WithEvents _OptionRcvMode_0 As System.Windows.Forms.RadioButton
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents TextRead As System.Windows.Forms.TextBox
#End Region 
End Class
