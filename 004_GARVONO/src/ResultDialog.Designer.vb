<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ResultDialog
#Region "Windows フォーム デザイナによって生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは　Windows フォーム デザイナで必要です。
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
	Public WithEvents CmdOK As System.Windows.Forms.Button
	Public WithEvents CmdOutputClear As System.Windows.Forms.Button
	Public WithEvents Frame16 As System.Windows.Forms.GroupBox
	Public CDlOpen As System.Windows.Forms.OpenFileDialog
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ResultDialog))
        Me.CmdOK = New System.Windows.Forms.Button()
        Me.Frame16 = New System.Windows.Forms.GroupBox()
        Me.DGVOutput = New System.Windows.Forms.DataGridView()
        Me.CmdOutputClear = New System.Windows.Forms.Button()
        Me.CDlOpen = New System.Windows.Forms.OpenFileDialog()
        Me.Frame16.SuspendLayout()
        CType(Me.DGVOutput, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CmdOK
        '
        Me.CmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.CmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOK.Location = New System.Drawing.Point(336, 400)
        Me.CmdOK.Name = "CmdOK"
        Me.CmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdOK.Size = New System.Drawing.Size(73, 25)
        Me.CmdOK.TabIndex = 7
        Me.CmdOK.Text = "OK"
        Me.CmdOK.UseVisualStyleBackColor = False
        '
        'Frame16
        '
        Me.Frame16.BackColor = System.Drawing.SystemColors.Control
        Me.Frame16.Controls.Add(Me.DGVOutput)
        Me.Frame16.Controls.Add(Me.CmdOutputClear)
        Me.Frame16.ForeColor = System.Drawing.Color.Blue
        Me.Frame16.Location = New System.Drawing.Point(8, 8)
        Me.Frame16.Name = "Frame16"
        Me.Frame16.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame16.Size = New System.Drawing.Size(401, 389)
        Me.Frame16.TabIndex = 0
        Me.Frame16.TabStop = False
        Me.Frame16.Text = "結果出力先"
        '
        'DGVOutput
        '
        Me.DGVOutput.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVOutput.Location = New System.Drawing.Point(8, 16)
        Me.DGVOutput.Name = "DGVOutput"
        Me.DGVOutput.RowTemplate.Height = 21
        Me.DGVOutput.Size = New System.Drawing.Size(383, 343)
        Me.DGVOutput.TabIndex = 20
        '
        'CmdOutputClear
        '
        Me.CmdOutputClear.BackColor = System.Drawing.SystemColors.Control
        Me.CmdOutputClear.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdOutputClear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOutputClear.Location = New System.Drawing.Point(8, 360)
        Me.CmdOutputClear.Name = "CmdOutputClear"
        Me.CmdOutputClear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdOutputClear.Size = New System.Drawing.Size(49, 25)
        Me.CmdOutputClear.TabIndex = 1
        Me.CmdOutputClear.Text = "クリア"
        Me.CmdOutputClear.UseVisualStyleBackColor = False
        '
        'ResultDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(416, 427)
        Me.Controls.Add(Me.CmdOK)
        Me.Controls.Add(Me.Frame16)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ResultDialog"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "結果出力先設定"
        Me.Frame16.ResumeLayout(False)
        CType(Me.DGVOutput, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
	Friend WithEvents DGVOutput As System.Windows.Forms.DataGridView
#End Region 
End Class
