<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ListDialog
#Region "Windows フォーム デザイナで生成されたコード "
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
	Public CDlOpen As System.Windows.Forms.OpenFileDialog
	Public WithEvents CmdOK As System.Windows.Forms.Button
	Public WithEvents CmdOutputClear As System.Windows.Forms.Button
	Public WithEvents Frame13 As System.Windows.Forms.GroupBox
	'メモ: 以下のプロシージャは、Windows フォーム デザイナで必要です
	'Windows フォーム デザイナを使用して変更できます。
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ListDialog))
        Me.CDlOpen = New System.Windows.Forms.OpenFileDialog()
        Me.CmdOK = New System.Windows.Forms.Button()
        Me.Frame13 = New System.Windows.Forms.GroupBox()
        Me.DGVSetTbl = New System.Windows.Forms.DataGridView()
        Me.CmdOutputClear = New System.Windows.Forms.Button()
        Me.Frame13.SuspendLayout()
        CType(Me.DGVSetTbl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CDlOpen
        '
        Me.CDlOpen.DefaultExt = "sge"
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
        Me.CmdOK.TabIndex = 0
        Me.CmdOK.Text = "OK"
        Me.CmdOK.UseVisualStyleBackColor = False
        '
        'Frame13
        '
        Me.Frame13.BackColor = System.Drawing.SystemColors.Control
        Me.Frame13.Controls.Add(Me.DGVSetTbl)
        Me.Frame13.Controls.Add(Me.CmdOutputClear)
        Me.Frame13.ForeColor = System.Drawing.Color.Blue
        Me.Frame13.Location = New System.Drawing.Point(8, 8)
        Me.Frame13.Name = "Frame13"
        Me.Frame13.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame13.Size = New System.Drawing.Size(401, 389)
        Me.Frame13.TabIndex = 19
        Me.Frame13.TabStop = False
        Me.Frame13.Text = "設定ﾌｧｲﾙﾘｽﾄ"
        '
        'DGVSetTbl
        '
        Me.DGVSetTbl.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVSetTbl.Location = New System.Drawing.Point(8, 16)
        Me.DGVSetTbl.Name = "DGVSetTbl"
        Me.DGVSetTbl.RowTemplate.Height = 21
        Me.DGVSetTbl.Size = New System.Drawing.Size(383, 343)
        Me.DGVSetTbl.TabIndex = 19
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
        Me.CmdOutputClear.TabIndex = 18
        Me.CmdOutputClear.Text = "クリア"
        Me.CmdOutputClear.UseVisualStyleBackColor = False
        '
        'ListDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(416, 426)
        Me.Controls.Add(Me.CmdOK)
        Me.Controls.Add(Me.Frame13)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ListDialog"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "リスト設定"
        Me.Frame13.ResumeLayout(False)
        CType(Me.DGVSetTbl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DGVSetTbl As System.Windows.Forms.DataGridView
#End Region
End Class
