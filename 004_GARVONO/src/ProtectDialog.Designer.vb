<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class ProtectDialog
#Region "Windows フォーム デザイナで生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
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
	Public WithEvents CheckCommand As System.Windows.Forms.Button
	Public WithEvents PasswordText As System.Windows.Forms.TextBox
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents LabelID As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents OKButton As System.Windows.Forms.Button
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProtectDialog))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.LabelType = New System.Windows.Forms.Label
		Me.CheckCommand = New System.Windows.Forms.Button
		Me.PasswordText = New System.Windows.Forms.TextBox
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.LabelID = New System.Windows.Forms.Label
		Me.OKButton = New System.Windows.Forms.Button
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.GroupAppType = New System.Windows.Forms.GroupBox
		Me.Radio_LCES = New System.Windows.Forms.RadioButton
		Me.Radio_ADVANCE = New System.Windows.Forms.RadioButton
		Me.LabelTypeInfo = New System.Windows.Forms.Label
		Me.Frame1.SuspendLayout()
		Me.GroupAppType.SuspendLayout()
		Me.SuspendLayout()
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.LabelType)
		Me.Frame1.Controls.Add(Me.CheckCommand)
		Me.Frame1.Controls.Add(Me.PasswordText)
		Me.Frame1.Controls.Add(Me.Label4)
		Me.Frame1.Controls.Add(Me.Label2)
		Me.Frame1.Controls.Add(Me.LabelID)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(4, 251)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(329, 132)
		Me.Frame1.TabIndex = 5
		Me.Frame1.TabStop = False
		'
		'LabelType
		'
		Me.LabelType.BackColor = System.Drawing.SystemColors.Control
		Me.LabelType.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelType.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.LabelType.ForeColor = System.Drawing.Color.Red
		Me.LabelType.Location = New System.Drawing.Point(12, 12)
		Me.LabelType.Name = "LabelType"
		Me.LabelType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelType.Size = New System.Drawing.Size(309, 23)
		Me.LabelType.TabIndex = 9
		Me.LabelType.Text = "GARVONO用"
		'
		'CheckCommand
		'
		Me.CheckCommand.BackColor = System.Drawing.SystemColors.Control
		Me.CheckCommand.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckCommand.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckCommand.Location = New System.Drawing.Point(252, 70)
		Me.CheckCommand.Name = "CheckCommand"
		Me.CheckCommand.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckCommand.Size = New System.Drawing.Size(65, 25)
		Me.CheckCommand.TabIndex = 2
		Me.CheckCommand.Text = "CHECK"
		Me.CheckCommand.UseVisualStyleBackColor = False
		'
		'PasswordText
		'
		Me.PasswordText.AcceptsReturn = True
		Me.PasswordText.BackColor = System.Drawing.SystemColors.Window
		Me.PasswordText.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.PasswordText.ForeColor = System.Drawing.SystemColors.WindowText
		Me.PasswordText.Location = New System.Drawing.Point(104, 70)
		Me.PasswordText.MaxLength = 50
		Me.PasswordText.Name = "PasswordText"
		Me.PasswordText.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PasswordText.Size = New System.Drawing.Size(137, 19)
		Me.PasswordText.TabIndex = 1
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(14, 109)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(309, 13)
		Me.Label4.TabIndex = 8
		Me.Label4.Text = "パスワードを入力して「CHECK」ボタンをクリックしてください。"
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label2.ForeColor = System.Drawing.Color.Blue
		Me.Label2.Location = New System.Drawing.Point(12, 70)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(93, 21)
		Me.Label2.TabIndex = 7
		Me.Label2.Text = "PassWord:"
		'
		'LabelID
		'
		Me.LabelID.BackColor = System.Drawing.SystemColors.Control
		Me.LabelID.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelID.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.LabelID.ForeColor = System.Drawing.Color.Blue
		Me.LabelID.Location = New System.Drawing.Point(12, 42)
		Me.LabelID.Name = "LabelID"
		Me.LabelID.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelID.Size = New System.Drawing.Size(313, 21)
		Me.LabelID.TabIndex = 6
		Me.LabelID.Text = "ID:"
		'
		'OKButton
		'
		Me.OKButton.BackColor = System.Drawing.SystemColors.Control
		Me.OKButton.Cursor = System.Windows.Forms.Cursors.Default
		Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OKButton.Location = New System.Drawing.Point(256, 389)
		Me.OKButton.Name = "OKButton"
		Me.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OKButton.Size = New System.Drawing.Size(65, 25)
		Me.OKButton.TabIndex = 0
		Me.OKButton.Text = "OK"
		Me.OKButton.UseVisualStyleBackColor = False
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(9, 43)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(309, 61)
		Me.Label3.TabIndex = 4
		Me.Label3.Text = "Label3"
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label1.ForeColor = System.Drawing.Color.Red
		Me.Label1.Location = New System.Drawing.Point(8, 8)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(181, 29)
		Me.Label1.TabIndex = 3
		Me.Label1.Text = "警告"
		'
		'GroupAppType
		'
		Me.GroupAppType.Controls.Add(Me.Radio_LCES)
		Me.GroupAppType.Controls.Add(Me.Radio_ADVANCE)
		Me.GroupAppType.Controls.Add(Me.LabelTypeInfo)
		Me.GroupAppType.Location = New System.Drawing.Point(4, 107)
		Me.GroupAppType.Name = "GroupAppType"
		Me.GroupAppType.Size = New System.Drawing.Size(329, 138)
		Me.GroupAppType.TabIndex = 6
		Me.GroupAppType.TabStop = False
		Me.GroupAppType.Text = "ソフトウェア起動モード"
		'
		'Radio_LCES
		'
		Me.Radio_LCES.AutoSize = True
		Me.Radio_LCES.Location = New System.Drawing.Point(166, 24)
		Me.Radio_LCES.Name = "Radio_LCES"
		Me.Radio_LCES.Size = New System.Drawing.Size(131, 16)
		Me.Radio_LCES.TabIndex = 13
		Me.Radio_LCES.TabStop = True
		Me.Radio_LCES.Text = "GARVONO +PLUS"
		Me.Radio_LCES.UseVisualStyleBackColor = True
		'
		'Radio_ADVANCE
		'
		Me.Radio_ADVANCE.AutoSize = True
		Me.Radio_ADVANCE.Location = New System.Drawing.Point(16, 24)
		Me.Radio_ADVANCE.Name = "Radio_ADVANCE"
		Me.Radio_ADVANCE.Size = New System.Drawing.Size(93, 16)
		Me.Radio_ADVANCE.TabIndex = 12
		Me.Radio_ADVANCE.TabStop = True
		Me.Radio_ADVANCE.Text = "GARVONO"
		Me.Radio_ADVANCE.UseVisualStyleBackColor = True
		'
		'LabelTypeInfo
		'
		Me.LabelTypeInfo.BackColor = System.Drawing.SystemColors.Control
		Me.LabelTypeInfo.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelTypeInfo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LabelTypeInfo.Location = New System.Drawing.Point(14, 53)
		Me.LabelTypeInfo.Name = "LabelTypeInfo"
		Me.LabelTypeInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelTypeInfo.Size = New System.Drawing.Size(309, 74)
		Me.LabelTypeInfo.TabIndex = 11
		Me.LabelTypeInfo.Text = "*注意："
		'
		'ProtectDialog
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(336, 420)
		Me.Controls.Add(Me.GroupAppType)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.OKButton)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(184, 250)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "ProtectDialog"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "登録"
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.GroupAppType.ResumeLayout(False)
		Me.GroupAppType.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents GroupAppType As System.Windows.Forms.GroupBox
	Public WithEvents LabelType As System.Windows.Forms.Label
	Public WithEvents LabelTypeInfo As System.Windows.Forms.Label
	Friend WithEvents Radio_LCES As System.Windows.Forms.RadioButton
	Friend WithEvents Radio_ADVANCE As System.Windows.Forms.RadioButton
#End Region 
End Class
