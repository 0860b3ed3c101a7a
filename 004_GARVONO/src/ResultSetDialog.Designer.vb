<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ResultSetDialog
#Region "Windows フォーム デザイナで必要です。"
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents CmdOK As System.Windows.Forms.Button
	Public WithEvents TxtOutBook As System.Windows.Forms.TextBox
	Public WithEvents CmdRefOutBook As System.Windows.Forms.Button
	Public WithEvents TxtOutSheet As System.Windows.Forms.TextBox
	Public WithEvents LblSheetAllBook As System.Windows.Forms.Label
	Public WithEvents LblSheetAllSheet As System.Windows.Forms.Label
	Public WithEvents FramSheetAllOut As System.Windows.Forms.GroupBox
	Public CDlOpen As System.Windows.Forms.OpenFileDialog
#End Region 
#Region "フォームは、コンポーネントをクリーンアップするために dispose をオーバーライドします。"
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。  
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ResultSetDialog))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.CDlOpen = New System.Windows.Forms.OpenFileDialog
		Me.CmdOK = New System.Windows.Forms.Button
		Me.FramSheetAllOut = New System.Windows.Forms.GroupBox
		Me.TxtOutBook = New System.Windows.Forms.TextBox
		Me.CmdRefOutBook = New System.Windows.Forms.Button
		Me.TxtOutSheet = New System.Windows.Forms.TextBox
		Me.LblSheetAllBook = New System.Windows.Forms.Label
		Me.LblSheetAllSheet = New System.Windows.Forms.Label
		Me.FramSheetAllOut.SuspendLayout()
		Me.SuspendLayout()
		Me.CmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.CmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdOK.Location = New System.Drawing.Point(388, 88)
		Me.CmdOK.Name = "CmdOK"
		Me.CmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdOK.Size = New System.Drawing.Size(65, 25)
		Me.CmdOK.TabIndex = 2
		Me.CmdOK.Text = "OK"
		Me.CmdOK.UseVisualStyleBackColor = False
		Me.FramSheetAllOut.BackColor = System.Drawing.SystemColors.Control
		Me.FramSheetAllOut.Controls.Add(Me.TxtOutBook)
		Me.FramSheetAllOut.Controls.Add(Me.CmdRefOutBook)
		Me.FramSheetAllOut.Controls.Add(Me.TxtOutSheet)
		Me.FramSheetAllOut.Controls.Add(Me.LblSheetAllBook)
		Me.FramSheetAllOut.Controls.Add(Me.LblSheetAllSheet)
		Me.FramSheetAllOut.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FramSheetAllOut.Location = New System.Drawing.Point(8, 8)
		Me.FramSheetAllOut.Name = "FramSheetAllOut"
		Me.FramSheetAllOut.Padding = New System.Windows.Forms.Padding(0)
		Me.FramSheetAllOut.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FramSheetAllOut.Size = New System.Drawing.Size(445, 73)
		Me.FramSheetAllOut.TabIndex = 3
		Me.FramSheetAllOut.TabStop = False
		Me.FramSheetAllOut.Text = "結果出力先"
		Me.TxtOutBook.AcceptsReturn = True
		Me.TxtOutBook.BackColor = System.Drawing.SystemColors.Window
		Me.TxtOutBook.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtOutBook.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtOutBook.Location = New System.Drawing.Point(60, 24)
		Me.TxtOutBook.MaxLength = 0
		Me.TxtOutBook.Name = "TxtOutBook"
		Me.TxtOutBook.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtOutBook.Size = New System.Drawing.Size(329, 18)
		Me.TxtOutBook.TabIndex = 4
		Me.TxtOutBook.TabStop = False
		Me.CmdRefOutBook.BackColor = System.Drawing.SystemColors.Control
		Me.CmdRefOutBook.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdRefOutBook.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdRefOutBook.Location = New System.Drawing.Point(392, 24)
		Me.CmdRefOutBook.Name = "CmdRefOutBook"
		Me.CmdRefOutBook.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdRefOutBook.Size = New System.Drawing.Size(50, 19)
		Me.CmdRefOutBook.TabIndex = 0
		Me.CmdRefOutBook.Text = "参照"
		Me.CmdRefOutBook.UseVisualStyleBackColor = False
		Me.TxtOutSheet.AcceptsReturn = True
		Me.TxtOutSheet.BackColor = System.Drawing.SystemColors.Window
		Me.TxtOutSheet.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtOutSheet.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtOutSheet.Location = New System.Drawing.Point(60, 48)
		Me.TxtOutSheet.MaxLength = 0
		Me.TxtOutSheet.Name = "TxtOutSheet"
		Me.TxtOutSheet.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtOutSheet.Size = New System.Drawing.Size(329, 18)
		Me.TxtOutSheet.TabIndex = 1
		Me.LblSheetAllBook.BackColor = System.Drawing.SystemColors.Control
		Me.LblSheetAllBook.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblSheetAllBook.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblSheetAllBook.Location = New System.Drawing.Point(6, 24)
		Me.LblSheetAllBook.Name = "LblSheetAllBook"
		Me.LblSheetAllBook.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblSheetAllBook.Size = New System.Drawing.Size(53, 17)
		Me.LblSheetAllBook.TabIndex = 6
		Me.LblSheetAllBook.Text = "ブック："
		Me.LblSheetAllBook.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.LblSheetAllSheet.BackColor = System.Drawing.SystemColors.Control
		Me.LblSheetAllSheet.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblSheetAllSheet.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblSheetAllSheet.Location = New System.Drawing.Point(4, 48)
		Me.LblSheetAllSheet.Name = "LblSheetAllSheet"
		Me.LblSheetAllSheet.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblSheetAllSheet.Size = New System.Drawing.Size(53, 17)
		Me.LblSheetAllSheet.TabIndex = 5
		Me.LblSheetAllSheet.Text = "シート："
		Me.LblSheetAllSheet.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(461, 119)
		Me.Controls.Add(Me.CmdOK)
		Me.Controls.Add(Me.FramSheetAllOut)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "ResultSetDialog"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "結果出力先指定"
		Me.FramSheetAllOut.ResumeLayout(False)
		Me.ResumeLayout(False)
	End Sub
#End Region 
End Class
