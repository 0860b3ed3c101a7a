<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FrmDuring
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
    Public WithEvents CmdStop As System.Windows.Forms.Button
    Public WithEvents CmdExit As System.Windows.Forms.Button
    Public WithEvents CmdContinue As System.Windows.Forms.Button
    Public WithEvents PBar1 As System.Windows.Forms.ProgressBar
    Public WithEvents LblRow As System.Windows.Forms.Label
    '注意: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FrmDuring))
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.CmdStop = New System.Windows.Forms.Button
        Me.CmdExit = New System.Windows.Forms.Button
        Me.CmdContinue = New System.Windows.Forms.Button
        Me.PBar1 = New System.Windows.Forms.ProgressBar
        Me.LblRow = New System.Windows.Forms.Label
        Me.SuspendLayout()
        Me.ToolTip1.Active = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Text = "Form1"
        Me.ClientSize = New System.Drawing.Size(224, 104)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.ControlBox = False
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Enabled = True
        Me.KeyPreview = False
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = True
        Me.HelpButton = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Normal
        Me.Name = "FrmDuring"
        Me.CmdStop.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CmdStop.Text = "一時停止"
        Me.CmdStop.Size = New System.Drawing.Size(81, 33)
        Me.CmdStop.Location = New System.Drawing.Point(72, 64)
        Me.CmdStop.TabIndex = 0
        Me.CmdStop.BackColor = System.Drawing.SystemColors.Control
        Me.CmdStop.CausesValidation = True
        Me.CmdStop.Enabled = True
        Me.CmdStop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdStop.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdStop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdStop.TabStop = True
        Me.CmdStop.Name = "CmdStop"
        Me.CmdExit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CmdExit.Text = "中止"
        Me.CmdExit.Size = New System.Drawing.Size(81, 33)
        Me.CmdExit.Location = New System.Drawing.Point(120, 64)
        Me.CmdExit.TabIndex = 4
        Me.CmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.CmdExit.CausesValidation = True
        Me.CmdExit.Enabled = True
        Me.CmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdExit.TabStop = True
        Me.CmdExit.Name = "CmdExit"
        Me.CmdContinue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CmdContinue.Text = "再開"
        Me.CmdContinue.Size = New System.Drawing.Size(81, 33)
        Me.CmdContinue.Location = New System.Drawing.Point(24, 64)
        Me.CmdContinue.TabIndex = 3
        Me.CmdContinue.BackColor = System.Drawing.SystemColors.Control
        Me.CmdContinue.CausesValidation = True
        Me.CmdContinue.Enabled = True
        Me.CmdContinue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdContinue.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdContinue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdContinue.TabStop = True
        Me.CmdContinue.Name = "CmdContinue"
        Me.PBar1.Size = New System.Drawing.Size(209, 25)
        Me.PBar1.Location = New System.Drawing.Point(8, 32)
        Me.PBar1.TabIndex = 2
        Me.PBar1.Name = "PBar1"
        Me.LblRow.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.LblRow.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.LblRow.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.LblRow.Size = New System.Drawing.Size(209, 20)
        Me.LblRow.Location = New System.Drawing.Point(8, 8)
        Me.LblRow.TabIndex = 1
        Me.LblRow.Enabled = True
        Me.LblRow.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblRow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblRow.UseMnemonic = True
        Me.LblRow.Visible = True
        Me.LblRow.AutoSize = False
        Me.LblRow.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblRow.Name = "LblRow"
        Me.Controls.Add(CmdStop)
        Me.Controls.Add(CmdExit)
        Me.Controls.Add(CmdContinue)
        Me.Controls.Add(PBar1)
        Me.Controls.Add(LblRow)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region 
End Class
