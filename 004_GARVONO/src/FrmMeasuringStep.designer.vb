<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FrmMeasuringStep
#Region "Windows フォーム デザイナによって生成されたコード "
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
	Public WithEvents CmdNext As System.Windows.Forms.Button
	Public WithEvents CmdNow As System.Windows.Forms.Button
	Public WithEvents CmdExit As System.Windows.Forms.Button
	Public WithEvents CmdOrigin As System.Windows.Forms.Button
	Public WithEvents CmdPrev As System.Windows.Forms.Button
	Public WithEvents CmdTop As System.Windows.Forms.Button
	Public WithEvents TxtMark As System.Windows.Forms.TextBox
	Public WithEvents CmdMark As System.Windows.Forms.Button
	Public WithEvents CmbRead As System.Windows.Forms.ComboBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents LblCount As System.Windows.Forms.Label
	'メモ : 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。  
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMeasuringStep))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CmdNext = New System.Windows.Forms.Button()
        Me.CmdNow = New System.Windows.Forms.Button()
        Me.CmdExit = New System.Windows.Forms.Button()
        Me.CmdOrigin = New System.Windows.Forms.Button()
        Me.CmdPrev = New System.Windows.Forms.Button()
        Me.CmdTop = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.TxtMark = New System.Windows.Forms.TextBox()
        Me.CmdMark = New System.Windows.Forms.Button()
        Me.CmbRead = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblCount = New System.Windows.Forms.Label()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CmdNext
        '
        Me.CmdNext.BackColor = System.Drawing.SystemColors.Control
        Me.CmdNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdNext.Location = New System.Drawing.Point(248, 40)
        Me.CmdNext.Name = "CmdNext"
        Me.CmdNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdNext.Size = New System.Drawing.Size(81, 25)
        Me.CmdNext.TabIndex = 3
        Me.CmdNext.Text = "次へ(&N) >>"
        Me.CmdNext.UseVisualStyleBackColor = False
        '
        'CmdNow
        '
        Me.CmdNow.BackColor = System.Drawing.SystemColors.Control
        Me.CmdNow.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdNow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdNow.Location = New System.Drawing.Point(168, 40)
        Me.CmdNow.Name = "CmdNow"
        Me.CmdNow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdNow.Size = New System.Drawing.Size(81, 25)
        Me.CmdNow.TabIndex = 2
        Me.CmdNow.Text = "現在行(&C)"
        Me.CmdNow.UseVisualStyleBackColor = False
        '
        'CmdExit
        '
        Me.CmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.CmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdExit.Location = New System.Drawing.Point(248, 160)
        Me.CmdExit.Name = "CmdExit"
        Me.CmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdExit.Size = New System.Drawing.Size(81, 25)
        Me.CmdExit.TabIndex = 8
        Me.CmdExit.Text = "戻る(&E)"
        Me.CmdExit.UseVisualStyleBackColor = False
        '
        'CmdOrigin
        '
        Me.CmdOrigin.BackColor = System.Drawing.SystemColors.Control
        Me.CmdOrigin.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdOrigin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOrigin.Location = New System.Drawing.Point(168, 160)
        Me.CmdOrigin.Name = "CmdOrigin"
        Me.CmdOrigin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdOrigin.Size = New System.Drawing.Size(81, 25)
        Me.CmdOrigin.TabIndex = 7
        Me.CmdOrigin.Text = "始点復帰(&R)"
        Me.CmdOrigin.UseVisualStyleBackColor = False
        '
        'CmdPrev
        '
        Me.CmdPrev.BackColor = System.Drawing.SystemColors.Control
        Me.CmdPrev.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdPrev.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdPrev.Location = New System.Drawing.Point(88, 40)
        Me.CmdPrev.Name = "CmdPrev"
        Me.CmdPrev.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdPrev.Size = New System.Drawing.Size(81, 25)
        Me.CmdPrev.TabIndex = 1
        Me.CmdPrev.Text = "<< 前へ(&P)"
        Me.CmdPrev.UseVisualStyleBackColor = False
        '
        'CmdTop
        '
        Me.CmdTop.BackColor = System.Drawing.SystemColors.Control
        Me.CmdTop.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdTop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdTop.Location = New System.Drawing.Point(8, 40)
        Me.CmdTop.Name = "CmdTop"
        Me.CmdTop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdTop.Size = New System.Drawing.Size(81, 25)
        Me.CmdTop.TabIndex = 0
        Me.CmdTop.Text = "|< 先頭へ(&F)"
        Me.CmdTop.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.TxtMark)
        Me.Frame1.Controls.Add(Me.CmdMark)
        Me.Frame1.Controls.Add(Me.CmbRead)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 72)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(321, 81)
        Me.Frame1.TabIndex = 10
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "ｽﾃｯﾌﾟ制御"
        '
        'TxtMark
        '
        Me.TxtMark.AcceptsReturn = True
        Me.TxtMark.BackColor = System.Drawing.SystemColors.Window
        Me.TxtMark.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtMark.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtMark.Location = New System.Drawing.Point(80, 16)
        Me.TxtMark.MaxLength = 0
        Me.TxtMark.Name = "TxtMark"
        Me.TxtMark.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtMark.Size = New System.Drawing.Size(161, 19)
        Me.TxtMark.TabIndex = 4
        '
        'CmdMark
        '
        Me.CmdMark.BackColor = System.Drawing.SystemColors.Control
        Me.CmdMark.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdMark.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdMark.Location = New System.Drawing.Point(240, 16)
        Me.CmdMark.Name = "CmdMark"
        Me.CmdMark.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdMark.Size = New System.Drawing.Size(73, 25)
        Me.CmdMark.TabIndex = 5
        Me.CmdMark.Text = "送信(&M)"
        Me.CmdMark.UseVisualStyleBackColor = False
        '
        'CmbRead
        '
        Me.CmbRead.BackColor = System.Drawing.SystemColors.Window
        Me.CmbRead.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbRead.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbRead.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbRead.Items.AddRange(New Object() {"受信する", "受信しない"})
        Me.CmbRead.Location = New System.Drawing.Point(80, 48)
        Me.CmbRead.Name = "CmbRead"
        Me.CmbRead.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbRead.Size = New System.Drawing.Size(161, 20)
        Me.CmbRead.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(4, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(77, 16)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "送信後の受信"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(4, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(73, 12)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "制御文字列"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LblCount
        '
        Me.LblCount.BackColor = System.Drawing.SystemColors.ControlDark
        Me.LblCount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCount.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblCount.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.LblCount.Location = New System.Drawing.Point(8, 8)
        Me.LblCount.Name = "LblCount"
        Me.LblCount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblCount.Size = New System.Drawing.Size(321, 25)
        Me.LblCount.TabIndex = 9
        Me.LblCount.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FrmMeasuringStep
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(337, 191)
        Me.Controls.Add(Me.CmdNext)
        Me.Controls.Add(Me.CmdNow)
        Me.Controls.Add(Me.CmdExit)
        Me.Controls.Add(Me.CmdOrigin)
        Me.Controls.Add(Me.CmdPrev)
        Me.Controls.Add(Me.CmdTop)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.LblCount)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.Name = "FrmMeasuringStep"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Excel指示ｽﾃｯﾌﾟ計測"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
