<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FrmMeasList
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
	Public WithEvents ListName As System.Windows.Forms.ListBox
	Public WithEvents CmdAdd As System.Windows.Forms.Button
	Public WithEvents CmdCancel As System.Windows.Forms.Button
    Public WithEvents Label1 As System.Windows.Forms.Label
    '注意: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FrmMeasList))
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.ListName = New System.Windows.Forms.ListBox
        Me.CmdAdd = New System.Windows.Forms.Button
        Me.CmdCancel = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        Me.ToolTip1.Active = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Text = "計測器一覧"
        Me.ClientSize = New System.Drawing.Size(281, 238)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.ControlBox = False
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Enabled = True
        Me.KeyPreview = False
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = True
        Me.HelpButton = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Normal
        Me.Name = "FrmMeasList"
        Me.ListName.Size = New System.Drawing.Size(265, 163)
        Me.ListName.Location = New System.Drawing.Point(8, 32)
        Me.ListName.TabIndex = 2
        Me.ListName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ListName.BackColor = System.Drawing.SystemColors.Window
        Me.ListName.CausesValidation = True
        Me.ListName.Enabled = True
        Me.ListName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListName.IntegralHeight = True
        Me.ListName.Cursor = System.Windows.Forms.Cursors.Default
        Me.ListName.SelectionMode = System.Windows.Forms.SelectionMode.One
        Me.ListName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ListName.Sorted = False
        Me.ListName.TabStop = True
        Me.ListName.Visible = True
        Me.ListName.MultiColumn = False
        Me.ListName.Name = "ListName"
        Me.CmdAdd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CmdAdd.Text = "追加"
        Me.CmdAdd.Size = New System.Drawing.Size(73, 33)
        Me.CmdAdd.Location = New System.Drawing.Point(128, 200)
        Me.CmdAdd.TabIndex = 0
        Me.CmdAdd.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAdd.CausesValidation = True
        Me.CmdAdd.Enabled = True
        Me.CmdAdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAdd.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAdd.TabStop = True
        Me.CmdAdd.Name = "CmdAdd"
        Me.CmdCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CmdCancel.Text = "取消"
        Me.CmdCancel.Size = New System.Drawing.Size(73, 33)
        Me.CmdCancel.Location = New System.Drawing.Point(200, 200)
        Me.CmdCancel.TabIndex = 1
        Me.CmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.CmdCancel.CausesValidation = True
        Me.CmdCancel.Enabled = True
        Me.CmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdCancel.TabStop = True
        Me.CmdCancel.Name = "CmdCancel"
        Me.Label1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Label1.Text = "機器名称 - 接続先"
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label1.Size = New System.Drawing.Size(265, 20)
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.TabIndex = 3
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label1.Enabled = True
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.UseMnemonic = True
        Me.Label1.Visible = True
        Me.Label1.AutoSize = False
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Name = "Label1"
        Me.Controls.Add(ListName)
        Me.Controls.Add(CmdAdd)
        Me.Controls.Add(CmdCancel)
        Me.Controls.Add(Label1)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region 
End Class
