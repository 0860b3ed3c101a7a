<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LAN_Settings
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Public WithEvents Frame7 As System.Windows.Forms.GroupBox
    Public WithEvents Frame6 As System.Windows.Forms.GroupBox
    Public WithEvents DlmList As System.Windows.Forms.ComboBox
    Public WithEvents LANNGButton As System.Windows.Forms.Button
    Public WithEvents LANOKButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents HostText As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents PortNumText As System.Windows.Forms.TextBox
    Public WithEvents TimOutText As System.Windows.Forms.TextBox
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LAN_Settings))
        Me.LANNGButton = New System.Windows.Forms.Button
        Me.LANOKButton = New System.Windows.Forms.Button
        Me.Frame7 = New System.Windows.Forms.GroupBox
        Me.TimOutText = New System.Windows.Forms.TextBox
        Me.Frame6 = New System.Windows.Forms.GroupBox
        Me.DlmList = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.HostText = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.PortNumText = New System.Windows.Forms.TextBox
        Me.Frame7.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'LANNGButton
        '
        Me.LANNGButton.BackColor = System.Drawing.SystemColors.Control
        Me.LANNGButton.CausesValidation = False
        Me.LANNGButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.LANNGButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.LANNGButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LANNGButton.Location = New System.Drawing.Point(239, 141)
        Me.LANNGButton.Name = "LANNGButton"
        Me.LANNGButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LANNGButton.Size = New System.Drawing.Size(50, 35)
        Me.LANNGButton.TabIndex = 8
        Me.LANNGButton.Text = "Cancel"
        Me.LANNGButton.UseVisualStyleBackColor = False
        '
        'LANOKButton
        '
        Me.LANOKButton.BackColor = System.Drawing.SystemColors.Control
        Me.LANOKButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.LANOKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LANOKButton.Location = New System.Drawing.Point(177, 141)
        Me.LANOKButton.Name = "LANOKButton"
        Me.LANOKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LANOKButton.Size = New System.Drawing.Size(55, 35)
        Me.LANOKButton.TabIndex = 11
        Me.LANOKButton.Text = "OK"
        Me.LANOKButton.UseVisualStyleBackColor = False
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me.TimOutText)
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(203, 75)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Size = New System.Drawing.Size(86, 42)
        Me.Frame7.TabIndex = 10
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "TimeOut(S)"
        '
        'TimOutText
        '
        Me.TimOutText.AcceptsReturn = True
        Me.TimOutText.BackColor = System.Drawing.SystemColors.Window
        Me.TimOutText.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TimOutText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TimOutText.Location = New System.Drawing.Point(17, 16)
        Me.TimOutText.MaxLength = 3
        Me.TimOutText.Name = "TimOutText"
        Me.TimOutText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TimOutText.Size = New System.Drawing.Size(47, 19)
        Me.TimOutText.TabIndex = 4
        Me.TimOutText.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.DlmList)
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(112, 75)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(85, 42)
        Me.Frame6.TabIndex = 9
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Delimiter"
        '
        'DlmList
        '
        Me.DlmList.BackColor = System.Drawing.SystemColors.Window
        Me.DlmList.Cursor = System.Windows.Forms.Cursors.Default
        Me.DlmList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.DlmList.Items.AddRange(New Object() {"CR+LF", "CR", "LF", "None"})
        Me.DlmList.Location = New System.Drawing.Point(12, 15)
        Me.DlmList.Name = "DlmList"
        Me.DlmList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DlmList.Size = New System.Drawing.Size(63, 20)
        Me.DlmList.TabIndex = 2
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.HostText)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(280, 46)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "HostName/IPAddress"
        '
        'HostText
        '
        Me.HostText.Location = New System.Drawing.Point(6, 18)
        Me.HostText.Name = "HostText"
        Me.HostText.Size = New System.Drawing.Size(252, 19)
        Me.HostText.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.PortNumText)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 75)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(82, 42)
        Me.GroupBox2.TabIndex = 15
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "PortNumber"
        '
        'PortNumText
        '
        Me.PortNumText.Location = New System.Drawing.Point(13, 18)
        Me.PortNumText.Name = "PortNumText"
        Me.PortNumText.Size = New System.Drawing.Size(50, 19)
        Me.PortNumText.TabIndex = 0
        Me.PortNumText.Text = "1234"
        Me.PortNumText.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LAN_Settings
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(326, 202)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LANNGButton)
        Me.Controls.Add(Me.LANOKButton)
        Me.Controls.Add(Me.Frame7)
        Me.Controls.Add(Me.Frame6)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LAN_Settings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "LAN_Settings"
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        Me.Frame6.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
